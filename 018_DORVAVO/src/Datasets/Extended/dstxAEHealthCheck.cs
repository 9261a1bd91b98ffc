// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxAEHealthCheck : global::System.Data.DataSet {
        private vwAEHealthCheckDataTable tablevwAEHealthCheck;

        public dstxAEHealthCheck() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwAEHealthCheckDataTable vwAEHealthCheck { get { return this.tablevwAEHealthCheck; } }

        public override global::System.Data.DataSet Clone() {
            dstxAEHealthCheck cln = ((dstxAEHealthCheck)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwAEHealthCheck = ((vwAEHealthCheckDataTable)(base.Tables["vwAEHealthCheck"]));
            if ((this.tablevwAEHealthCheck != null)) {
                this.tablevwAEHealthCheck.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxAEHealthCheck";
            this.tablevwAEHealthCheck = new vwAEHealthCheckDataTable();
            base.Tables.Add(this.tablevwAEHealthCheck);
        }

        public partial class vwAEHealthCheckDataTable : global::System.Data.TypedTableBase<vwAEHealthCheckRow> {
            private global::System.Data.DataColumn columnlngPKCompany;
            private global::System.Data.DataColumn columnlngPKEmployee;
            private global::System.Data.DataColumn columnstrArea;
            private global::System.Data.DataColumn columndtmDutyStart;
            private global::System.Data.DataColumn columndtmContractualEnrolment;
            private global::System.Data.DataColumn columndtmWorkerPostponeDate;
            private global::System.Data.DataColumn columndtmPensionEndDate;
            private global::System.Data.DataColumn columndtmJobholderOptOut;
            private global::System.Data.DataColumn columndtmEJPostponementDate;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrStaffNo;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrClientNumber;
            private global::System.Data.DataColumn columnstrIssue;
            private global::System.Data.DataColumn columnstrFix;

            public vwAEHealthCheckDataTable() {
                this.TableName = "vwAEHealthCheck";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn lngPKEmployeeColumn { get { return this.columnlngPKEmployee; } }
            public global::System.Data.DataColumn strAreaColumn { get { return this.columnstrArea; } }
            public global::System.Data.DataColumn dtmDutyStartColumn { get { return this.columndtmDutyStart; } }
            public global::System.Data.DataColumn dtmContractualEnrolmentColumn { get { return this.columndtmContractualEnrolment; } }
            public global::System.Data.DataColumn dtmWorkerPostponeDateColumn { get { return this.columndtmWorkerPostponeDate; } }
            public global::System.Data.DataColumn dtmPensionEndDateColumn { get { return this.columndtmPensionEndDate; } }
            public global::System.Data.DataColumn dtmJobholderOptOutColumn { get { return this.columndtmJobholderOptOut; } }
            public global::System.Data.DataColumn dtmEJPostponementDateColumn { get { return this.columndtmEJPostponementDate; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strStaffNoColumn { get { return this.columnstrStaffNo; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strClientNumberColumn { get { return this.columnstrClientNumber; } }
            public global::System.Data.DataColumn strIssueColumn { get { return this.columnstrIssue; } }
            public global::System.Data.DataColumn strFixColumn { get { return this.columnstrFix; } }

            public int Count { get { return this.Rows.Count; } }

            public vwAEHealthCheckRow this[int index] { get { return ((vwAEHealthCheckRow)(this.Rows[index])); } }

            public void AddvwAEHealthCheckRow(vwAEHealthCheckRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwAEHealthCheckDataTable cln = ((vwAEHealthCheckDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwAEHealthCheckDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnlngPKEmployee = base.Columns["lngPKEmployee"];
                this.columnstrArea = base.Columns["strArea"];
                this.columndtmDutyStart = base.Columns["dtmDutyStart"];
                this.columndtmContractualEnrolment = base.Columns["dtmContractualEnrolment"];
                this.columndtmWorkerPostponeDate = base.Columns["dtmWorkerPostponeDate"];
                this.columndtmPensionEndDate = base.Columns["dtmPensionEndDate"];
                this.columndtmJobholderOptOut = base.Columns["dtmJobholderOptOut"];
                this.columndtmEJPostponementDate = base.Columns["dtmEJPostponementDate"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrStaffNo = base.Columns["strStaffNo"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrClientNumber = base.Columns["strClientNumber"];
                this.columnstrIssue = base.Columns["strIssue"];
                this.columnstrFix = base.Columns["strFix"];
            }

            private void InitClass() {
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnlngPKEmployee = new global::System.Data.DataColumn("lngPKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployee);
                this.columnstrArea = new global::System.Data.DataColumn("strArea", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrArea);
                this.columndtmDutyStart = new global::System.Data.DataColumn("dtmDutyStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDutyStart);
                this.columndtmContractualEnrolment = new global::System.Data.DataColumn("dtmContractualEnrolment", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmContractualEnrolment);
                this.columndtmWorkerPostponeDate = new global::System.Data.DataColumn("dtmWorkerPostponeDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmWorkerPostponeDate);
                this.columndtmPensionEndDate = new global::System.Data.DataColumn("dtmPensionEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPensionEndDate);
                this.columndtmJobholderOptOut = new global::System.Data.DataColumn("dtmJobholderOptOut", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmJobholderOptOut);
                this.columndtmEJPostponementDate = new global::System.Data.DataColumn("dtmEJPostponementDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEJPostponementDate);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrStaffNo = new global::System.Data.DataColumn("strStaffNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStaffNo);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrClientNumber = new global::System.Data.DataColumn("strClientNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrClientNumber);
                this.columnstrIssue = new global::System.Data.DataColumn("strIssue", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIssue);
                this.columnstrFix = new global::System.Data.DataColumn("strFix", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFix);
            }

            public vwAEHealthCheckRow NewvwAEHealthCheckRow() { return ((vwAEHealthCheckRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwAEHealthCheckRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwAEHealthCheckRow); }
        }

        public partial class vwAEHealthCheckRow : global::System.Data.DataRow {
            private vwAEHealthCheckDataTable tablevwAEHealthCheck;

            internal vwAEHealthCheckRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwAEHealthCheck = ((vwAEHealthCheckDataTable)(this.Table)); }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwAEHealthCheck.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.lngPKCompanyColumn] = value; }
            }

            public int lngPKEmployee {
                get {
                    try { return ((int)(this[this.tablevwAEHealthCheck.lngPKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployee' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.lngPKEmployeeColumn] = value; }
            }

            public string strArea {
                get {
                    try { return ((string)(this[this.tablevwAEHealthCheck.strAreaColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strArea' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.strAreaColumn] = value; }
            }

            public global::System.DateTime dtmDutyStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwAEHealthCheck.dtmDutyStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDutyStart' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.dtmDutyStartColumn] = value; }
            }

            public global::System.DateTime dtmContractualEnrolment {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwAEHealthCheck.dtmContractualEnrolmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmContractualEnrolment' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.dtmContractualEnrolmentColumn] = value; }
            }

            public global::System.DateTime dtmWorkerPostponeDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwAEHealthCheck.dtmWorkerPostponeDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWorkerPostponeDate' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.dtmWorkerPostponeDateColumn] = value; }
            }

            public global::System.DateTime dtmPensionEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwAEHealthCheck.dtmPensionEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPensionEndDate' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.dtmPensionEndDateColumn] = value; }
            }

            public global::System.DateTime dtmJobholderOptOut {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwAEHealthCheck.dtmJobholderOptOutColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmJobholderOptOut' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.dtmJobholderOptOutColumn] = value; }
            }

            public global::System.DateTime dtmEJPostponementDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwAEHealthCheck.dtmEJPostponementDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEJPostponementDate' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.dtmEJPostponementDateColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablevwAEHealthCheck.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.strSurnameColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tablevwAEHealthCheck.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.strForenamesColumn] = value; }
            }

            public string strStaffNo {
                get {
                    try { return ((string)(this[this.tablevwAEHealthCheck.strStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStaffNo' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.strStaffNoColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwAEHealthCheck.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.strCompanyNameColumn] = value; }
            }

            public string strClientNumber {
                get {
                    try { return ((string)(this[this.tablevwAEHealthCheck.strClientNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strClientNumber' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.strClientNumberColumn] = value; }
            }

            public string strIssue {
                get {
                    try { return ((string)(this[this.tablevwAEHealthCheck.strIssueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIssue' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.strIssueColumn] = value; }
            }

            public string strFix {
                get {
                    try { return ((string)(this[this.tablevwAEHealthCheck.strFixColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFix' in table 'vwAEHealthCheck' is DBNull.", e); }
                }
                set { this[this.tablevwAEHealthCheck.strFixColumn] = value; }
            }
        }
    }
}
