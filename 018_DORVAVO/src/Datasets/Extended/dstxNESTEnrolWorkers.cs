// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxNESTEnrolWorkers : global::System.Data.DataSet {
        private vwNESTEnrolWorkersDataTable tablevwNESTEnrolWorkers;

        public dstxNESTEnrolWorkers() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwNESTEnrolWorkersDataTable vwNESTEnrolWorkers { get { return this.tablevwNESTEnrolWorkers; } }

        public override global::System.Data.DataSet Clone() {
            dstxNESTEnrolWorkers cln = ((dstxNESTEnrolWorkers)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwNESTEnrolWorkers = ((vwNESTEnrolWorkersDataTable)(base.Tables["vwNESTEnrolWorkers"]));
            if ((this.tablevwNESTEnrolWorkers != null)) {
                this.tablevwNESTEnrolWorkers.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxNESTEnrolWorkers";
            this.tablevwNESTEnrolWorkers = new vwNESTEnrolWorkersDataTable();
            base.Tables.Add(this.tablevwNESTEnrolWorkers);
        }

        public partial class vwNESTEnrolWorkersDataTable : global::System.Data.TypedTableBase<vwNESTEnrolWorkersRow> {
            private global::System.Data.DataColumn columnstrTitle;
            private global::System.Data.DataColumn columnlngGender;
            private global::System.Data.DataColumn columnlngMaritalStatus;
            private global::System.Data.DataColumn columnlngPKEmployee;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columndtmDOB;
            private global::System.Data.DataColumn columnstrNINumber;
            private global::System.Data.DataColumn columnstrIRPRNumber;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrPostcode;
            private global::System.Data.DataColumn columnstrForeignCountry;
            private global::System.Data.DataColumn columnstrEmailAddress;
            private global::System.Data.DataColumn columnblnPostponementLetterReceived;
            private global::System.Data.DataColumn columnlngAutoEnrolType;
            private global::System.Data.DataColumn columndtmTypeDate;

            public vwNESTEnrolWorkersDataTable() {
                this.TableName = "vwNESTEnrolWorkers";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strTitleColumn { get { return this.columnstrTitle; } }
            public global::System.Data.DataColumn lngGenderColumn { get { return this.columnlngGender; } }
            public global::System.Data.DataColumn lngMaritalStatusColumn { get { return this.columnlngMaritalStatus; } }
            public global::System.Data.DataColumn lngPKEmployeeColumn { get { return this.columnlngPKEmployee; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn dtmDOBColumn { get { return this.columndtmDOB; } }
            public global::System.Data.DataColumn strNINumberColumn { get { return this.columnstrNINumber; } }
            public global::System.Data.DataColumn strIRPRNumberColumn { get { return this.columnstrIRPRNumber; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strPostcodeColumn { get { return this.columnstrPostcode; } }
            public global::System.Data.DataColumn strForeignCountryColumn { get { return this.columnstrForeignCountry; } }
            public global::System.Data.DataColumn strEmailAddressColumn { get { return this.columnstrEmailAddress; } }
            public global::System.Data.DataColumn blnPostponementLetterReceivedColumn { get { return this.columnblnPostponementLetterReceived; } }
            public global::System.Data.DataColumn lngAutoEnrolTypeColumn { get { return this.columnlngAutoEnrolType; } }
            public global::System.Data.DataColumn dtmTypeDateColumn { get { return this.columndtmTypeDate; } }

            public int Count { get { return this.Rows.Count; } }

            public vwNESTEnrolWorkersRow this[int index] { get { return ((vwNESTEnrolWorkersRow)(this.Rows[index])); } }

            public void AddvwNESTEnrolWorkersRow(vwNESTEnrolWorkersRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwNESTEnrolWorkersDataTable cln = ((vwNESTEnrolWorkersDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwNESTEnrolWorkersDataTable(); }

            internal void InitVars() {
                this.columnstrTitle = base.Columns["strTitle"];
                this.columnlngGender = base.Columns["lngGender"];
                this.columnlngMaritalStatus = base.Columns["lngMaritalStatus"];
                this.columnlngPKEmployee = base.Columns["lngPKEmployee"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columndtmDOB = base.Columns["dtmDOB"];
                this.columnstrNINumber = base.Columns["strNINumber"];
                this.columnstrIRPRNumber = base.Columns["strIRPRNumber"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrPostcode = base.Columns["strPostcode"];
                this.columnstrForeignCountry = base.Columns["strForeignCountry"];
                this.columnstrEmailAddress = base.Columns["strEmailAddress"];
                this.columnblnPostponementLetterReceived = base.Columns["blnPostponementLetterReceived"];
                this.columnlngAutoEnrolType = base.Columns["lngAutoEnrolType"];
                this.columndtmTypeDate = base.Columns["dtmTypeDate"];
            }

            private void InitClass() {
                this.columnstrTitle = new global::System.Data.DataColumn("strTitle", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTitle);
                this.columnlngGender = new global::System.Data.DataColumn("lngGender", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGender);
                this.columnlngMaritalStatus = new global::System.Data.DataColumn("lngMaritalStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMaritalStatus);
                this.columnlngPKEmployee = new global::System.Data.DataColumn("lngPKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployee);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columndtmDOB = new global::System.Data.DataColumn("dtmDOB", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDOB);
                this.columnstrNINumber = new global::System.Data.DataColumn("strNINumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNINumber);
                this.columnstrIRPRNumber = new global::System.Data.DataColumn("strIRPRNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIRPRNumber);
                this.columnstrAddress1 = new global::System.Data.DataColumn("strAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress1);
                this.columnstrAddress2 = new global::System.Data.DataColumn("strAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress2);
                this.columnstrAddress3 = new global::System.Data.DataColumn("strAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress3);
                this.columnstrPostcode = new global::System.Data.DataColumn("strPostcode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPostcode);
                this.columnstrForeignCountry = new global::System.Data.DataColumn("strForeignCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForeignCountry);
                this.columnstrEmailAddress = new global::System.Data.DataColumn("strEmailAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailAddress);
                this.columnblnPostponementLetterReceived = new global::System.Data.DataColumn("blnPostponementLetterReceived", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPostponementLetterReceived);
                this.columnlngAutoEnrolType = new global::System.Data.DataColumn("lngAutoEnrolType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAutoEnrolType);
                this.columndtmTypeDate = new global::System.Data.DataColumn("dtmTypeDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmTypeDate);
            }

            public vwNESTEnrolWorkersRow NewvwNESTEnrolWorkersRow() { return ((vwNESTEnrolWorkersRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwNESTEnrolWorkersRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwNESTEnrolWorkersRow); }
        }

        public partial class vwNESTEnrolWorkersRow : global::System.Data.DataRow {
            private vwNESTEnrolWorkersDataTable tablevwNESTEnrolWorkers;

            internal vwNESTEnrolWorkersRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwNESTEnrolWorkers = ((vwNESTEnrolWorkersDataTable)(this.Table)); }

            public string strTitle {
                get {
                    try { return ((string)(this[this.tablevwNESTEnrolWorkers.strTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTitle' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.strTitleColumn] = value; }
            }

            public int lngGender {
                get {
                    try { return ((int)(this[this.tablevwNESTEnrolWorkers.lngGenderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGender' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.lngGenderColumn] = value; }
            }

            public int lngMaritalStatus {
                get {
                    try { return ((int)(this[this.tablevwNESTEnrolWorkers.lngMaritalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMaritalStatus' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.lngMaritalStatusColumn] = value; }
            }

            public int lngPKEmployee {
                get {
                    try { return ((int)(this[this.tablevwNESTEnrolWorkers.lngPKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployee' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.lngPKEmployeeColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tablevwNESTEnrolWorkers.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.strForenamesColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablevwNESTEnrolWorkers.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.strSurnameColumn] = value; }
            }

            public global::System.DateTime dtmDOB {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwNESTEnrolWorkers.dtmDOBColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDOB' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.dtmDOBColumn] = value; }
            }

            public string strNINumber {
                get {
                    try { return ((string)(this[this.tablevwNESTEnrolWorkers.strNINumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNINumber' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.strNINumberColumn] = value; }
            }

            public string strIRPRNumber {
                get {
                    try { return ((string)(this[this.tablevwNESTEnrolWorkers.strIRPRNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIRPRNumber' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.strIRPRNumberColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tablevwNESTEnrolWorkers.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tablevwNESTEnrolWorkers.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tablevwNESTEnrolWorkers.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.strAddress3Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tablevwNESTEnrolWorkers.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.strPostcodeColumn] = value; }
            }

            public string strForeignCountry {
                get {
                    try { return ((string)(this[this.tablevwNESTEnrolWorkers.strForeignCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForeignCountry' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.strForeignCountryColumn] = value; }
            }

            public string strEmailAddress {
                get {
                    try { return ((string)(this[this.tablevwNESTEnrolWorkers.strEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailAddress' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.strEmailAddressColumn] = value; }
            }

            public bool blnPostponementLetterReceived {
                get {
                    try { return ((bool)(this[this.tablevwNESTEnrolWorkers.blnPostponementLetterReceivedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPostponementLetterReceived' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.blnPostponementLetterReceivedColumn] = value; }
            }

            public int lngAutoEnrolType {
                get {
                    try { return ((int)(this[this.tablevwNESTEnrolWorkers.lngAutoEnrolTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAutoEnrolType' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.lngAutoEnrolTypeColumn] = value; }
            }

            public global::System.DateTime dtmTypeDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwNESTEnrolWorkers.dtmTypeDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmTypeDate' in table 'vwNESTEnrolWorkers' is DBNull.", e); }
                }
                set { this[this.tablevwNESTEnrolWorkers.dtmTypeDateColumn] = value; }
            }
        }
    }
}
