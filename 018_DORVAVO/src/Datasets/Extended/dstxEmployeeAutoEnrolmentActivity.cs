// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxEmployeeAutoEnrolmentActivity : global::System.Data.DataSet {
        private vwEmployeeAutoEnrolmentActivityDataTable tablevwEmployeeAutoEnrolmentActivity;

        public dstxEmployeeAutoEnrolmentActivity() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwEmployeeAutoEnrolmentActivityDataTable vwEmployeeAutoEnrolmentActivity { get { return this.tablevwEmployeeAutoEnrolmentActivity; } }

        public override global::System.Data.DataSet Clone() {
            dstxEmployeeAutoEnrolmentActivity cln = ((dstxEmployeeAutoEnrolmentActivity)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwEmployeeAutoEnrolmentActivity = ((vwEmployeeAutoEnrolmentActivityDataTable)(base.Tables["vwEmployeeAutoEnrolmentActivity"]));
            if ((this.tablevwEmployeeAutoEnrolmentActivity != null)) {
                this.tablevwEmployeeAutoEnrolmentActivity.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxEmployeeAutoEnrolmentActivity";
            this.tablevwEmployeeAutoEnrolmentActivity = new vwEmployeeAutoEnrolmentActivityDataTable();
            base.Tables.Add(this.tablevwEmployeeAutoEnrolmentActivity);
        }

        public partial class vwEmployeeAutoEnrolmentActivityDataTable : global::System.Data.TypedTableBase<vwEmployeeAutoEnrolmentActivityRow> {
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrStaffNo;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columndtmModified;
            private global::System.Data.DataColumn columnlngenmLetterStatus;
            private global::System.Data.DataColumn columndtmPertinentDate;
            private global::System.Data.DataColumn columndtmTypeDate;
            private global::System.Data.DataColumn columnlngAutoEnrolType;
            private global::System.Data.DataColumn columndtmCreated;

            public vwEmployeeAutoEnrolmentActivityDataTable() {
                this.TableName = "vwEmployeeAutoEnrolmentActivity";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strStaffNoColumn { get { return this.columnstrStaffNo; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn dtmModifiedColumn { get { return this.columndtmModified; } }
            public global::System.Data.DataColumn lngenmLetterStatusColumn { get { return this.columnlngenmLetterStatus; } }
            public global::System.Data.DataColumn dtmPertinentDateColumn { get { return this.columndtmPertinentDate; } }
            public global::System.Data.DataColumn dtmTypeDateColumn { get { return this.columndtmTypeDate; } }
            public global::System.Data.DataColumn lngAutoEnrolTypeColumn { get { return this.columnlngAutoEnrolType; } }
            public global::System.Data.DataColumn dtmCreatedColumn { get { return this.columndtmCreated; } }

            public int Count { get { return this.Rows.Count; } }

            public vwEmployeeAutoEnrolmentActivityRow this[int index] { get { return ((vwEmployeeAutoEnrolmentActivityRow)(this.Rows[index])); } }

            public void AddvwEmployeeAutoEnrolmentActivityRow(vwEmployeeAutoEnrolmentActivityRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwEmployeeAutoEnrolmentActivityDataTable cln = ((vwEmployeeAutoEnrolmentActivityDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwEmployeeAutoEnrolmentActivityDataTable(); }

            internal void InitVars() {
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrStaffNo = base.Columns["strStaffNo"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columndtmModified = base.Columns["dtmModified"];
                this.columnlngenmLetterStatus = base.Columns["lngenmLetterStatus"];
                this.columndtmPertinentDate = base.Columns["dtmPertinentDate"];
                this.columndtmTypeDate = base.Columns["dtmTypeDate"];
                this.columnlngAutoEnrolType = base.Columns["lngAutoEnrolType"];
                this.columndtmCreated = base.Columns["dtmCreated"];
            }

            private void InitClass() {
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrStaffNo = new global::System.Data.DataColumn("strStaffNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStaffNo);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columndtmModified = new global::System.Data.DataColumn("dtmModified", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmModified);
                this.columnlngenmLetterStatus = new global::System.Data.DataColumn("lngenmLetterStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmLetterStatus);
                this.columndtmPertinentDate = new global::System.Data.DataColumn("dtmPertinentDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPertinentDate);
                this.columndtmTypeDate = new global::System.Data.DataColumn("dtmTypeDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmTypeDate);
                this.columnlngAutoEnrolType = new global::System.Data.DataColumn("lngAutoEnrolType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAutoEnrolType);
                this.columndtmCreated = new global::System.Data.DataColumn("dtmCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreated);
            }

            public vwEmployeeAutoEnrolmentActivityRow NewvwEmployeeAutoEnrolmentActivityRow() { return ((vwEmployeeAutoEnrolmentActivityRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwEmployeeAutoEnrolmentActivityRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwEmployeeAutoEnrolmentActivityRow); }
        }

        public partial class vwEmployeeAutoEnrolmentActivityRow : global::System.Data.DataRow {
            private vwEmployeeAutoEnrolmentActivityDataTable tablevwEmployeeAutoEnrolmentActivity;

            internal vwEmployeeAutoEnrolmentActivityRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwEmployeeAutoEnrolmentActivity = ((vwEmployeeAutoEnrolmentActivityDataTable)(this.Table)); }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tablevwEmployeeAutoEnrolmentActivity.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'vwEmployeeAutoEnrolmentActivity' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentActivity.strForenamesColumn] = value; }
            }

            public string strStaffNo {
                get {
                    try { return ((string)(this[this.tablevwEmployeeAutoEnrolmentActivity.strStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStaffNo' in table 'vwEmployeeAutoEnrolmentActivity' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentActivity.strStaffNoColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablevwEmployeeAutoEnrolmentActivity.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'vwEmployeeAutoEnrolmentActivity' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentActivity.strSurnameColumn] = value; }
            }

            public global::System.DateTime dtmModified {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwEmployeeAutoEnrolmentActivity.dtmModifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmModified' in table 'vwEmployeeAutoEnrolmentActivity' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentActivity.dtmModifiedColumn] = value; }
            }

            public int lngenmLetterStatus {
                get {
                    try { return ((int)(this[this.tablevwEmployeeAutoEnrolmentActivity.lngenmLetterStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmLetterStatus' in table 'vwEmployeeAutoEnrolmentActivity' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentActivity.lngenmLetterStatusColumn] = value; }
            }

            public global::System.DateTime dtmPertinentDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwEmployeeAutoEnrolmentActivity.dtmPertinentDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPertinentDate' in table 'vwEmployeeAutoEnrolmentActivity' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentActivity.dtmPertinentDateColumn] = value; }
            }

            public global::System.DateTime dtmTypeDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwEmployeeAutoEnrolmentActivity.dtmTypeDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmTypeDate' in table 'vwEmployeeAutoEnrolmentActivity' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentActivity.dtmTypeDateColumn] = value; }
            }

            public int lngAutoEnrolType {
                get {
                    try { return ((int)(this[this.tablevwEmployeeAutoEnrolmentActivity.lngAutoEnrolTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAutoEnrolType' in table 'vwEmployeeAutoEnrolmentActivity' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentActivity.lngAutoEnrolTypeColumn] = value; }
            }

            public global::System.DateTime dtmCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwEmployeeAutoEnrolmentActivity.dtmCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreated' in table 'vwEmployeeAutoEnrolmentActivity' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentActivity.dtmCreatedColumn] = value; }
            }
        }
    }
}
