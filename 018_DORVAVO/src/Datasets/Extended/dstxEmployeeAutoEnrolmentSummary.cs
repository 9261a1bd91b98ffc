// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxEmployeeAutoEnrolmentSummary : global::System.Data.DataSet {
        private vwEmployeeAutoEnrolmentSummaryDataTable tablevwEmployeeAutoEnrolmentSummary;

        public dstxEmployeeAutoEnrolmentSummary() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwEmployeeAutoEnrolmentSummaryDataTable vwEmployeeAutoEnrolmentSummary { get { return this.tablevwEmployeeAutoEnrolmentSummary; } }

        public override global::System.Data.DataSet Clone() {
            dstxEmployeeAutoEnrolmentSummary cln = ((dstxEmployeeAutoEnrolmentSummary)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwEmployeeAutoEnrolmentSummary = ((vwEmployeeAutoEnrolmentSummaryDataTable)(base.Tables["vwEmployeeAutoEnrolmentSummary"]));
            if ((this.tablevwEmployeeAutoEnrolmentSummary != null)) {
                this.tablevwEmployeeAutoEnrolmentSummary.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxEmployeeAutoEnrolmentSummary";
            this.tablevwEmployeeAutoEnrolmentSummary = new vwEmployeeAutoEnrolmentSummaryDataTable();
            base.Tables.Add(this.tablevwEmployeeAutoEnrolmentSummary);
        }

        public partial class vwEmployeeAutoEnrolmentSummaryDataTable : global::System.Data.TypedTableBase<vwEmployeeAutoEnrolmentSummaryRow> {
            private global::System.Data.DataColumn columnlngAECategory;
            private global::System.Data.DataColumn columndtmTypeDate;
            private global::System.Data.DataColumn columnlngAutoEnrolType;
            private global::System.Data.DataColumn columnstrStaffNo;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrPensionFundName;
            private global::System.Data.DataColumn columndblEePercent;
            private global::System.Data.DataColumn columndblErPercent;

            public vwEmployeeAutoEnrolmentSummaryDataTable() {
                this.TableName = "vwEmployeeAutoEnrolmentSummary";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngAECategoryColumn { get { return this.columnlngAECategory; } }
            public global::System.Data.DataColumn dtmTypeDateColumn { get { return this.columndtmTypeDate; } }
            public global::System.Data.DataColumn lngAutoEnrolTypeColumn { get { return this.columnlngAutoEnrolType; } }
            public global::System.Data.DataColumn strStaffNoColumn { get { return this.columnstrStaffNo; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strPensionFundNameColumn { get { return this.columnstrPensionFundName; } }
            public global::System.Data.DataColumn dblEePercentColumn { get { return this.columndblEePercent; } }
            public global::System.Data.DataColumn dblErPercentColumn { get { return this.columndblErPercent; } }

            public int Count { get { return this.Rows.Count; } }

            public vwEmployeeAutoEnrolmentSummaryRow this[int index] { get { return ((vwEmployeeAutoEnrolmentSummaryRow)(this.Rows[index])); } }

            public void AddvwEmployeeAutoEnrolmentSummaryRow(vwEmployeeAutoEnrolmentSummaryRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwEmployeeAutoEnrolmentSummaryDataTable cln = ((vwEmployeeAutoEnrolmentSummaryDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwEmployeeAutoEnrolmentSummaryDataTable(); }

            internal void InitVars() {
                this.columnlngAECategory = base.Columns["lngAECategory"];
                this.columndtmTypeDate = base.Columns["dtmTypeDate"];
                this.columnlngAutoEnrolType = base.Columns["lngAutoEnrolType"];
                this.columnstrStaffNo = base.Columns["strStaffNo"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrPensionFundName = base.Columns["strPensionFundName"];
                this.columndblEePercent = base.Columns["dblEePercent"];
                this.columndblErPercent = base.Columns["dblErPercent"];
            }

            private void InitClass() {
                this.columnlngAECategory = new global::System.Data.DataColumn("lngAECategory", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAECategory);
                this.columndtmTypeDate = new global::System.Data.DataColumn("dtmTypeDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmTypeDate);
                this.columnlngAutoEnrolType = new global::System.Data.DataColumn("lngAutoEnrolType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAutoEnrolType);
                this.columnstrStaffNo = new global::System.Data.DataColumn("strStaffNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStaffNo);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrPensionFundName = new global::System.Data.DataColumn("strPensionFundName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionFundName);
                this.columndblEePercent = new global::System.Data.DataColumn("dblEePercent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEePercent);
                this.columndblErPercent = new global::System.Data.DataColumn("dblErPercent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblErPercent);
            }

            public vwEmployeeAutoEnrolmentSummaryRow NewvwEmployeeAutoEnrolmentSummaryRow() { return ((vwEmployeeAutoEnrolmentSummaryRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwEmployeeAutoEnrolmentSummaryRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwEmployeeAutoEnrolmentSummaryRow); }
        }

        public partial class vwEmployeeAutoEnrolmentSummaryRow : global::System.Data.DataRow {
            private vwEmployeeAutoEnrolmentSummaryDataTable tablevwEmployeeAutoEnrolmentSummary;

            internal vwEmployeeAutoEnrolmentSummaryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwEmployeeAutoEnrolmentSummary = ((vwEmployeeAutoEnrolmentSummaryDataTable)(this.Table)); }

            public int lngAECategory {
                get {
                    try { return ((int)(this[this.tablevwEmployeeAutoEnrolmentSummary.lngAECategoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAECategory' in table 'vwEmployeeAutoEnrolmentSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentSummary.lngAECategoryColumn] = value; }
            }

            public global::System.DateTime dtmTypeDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwEmployeeAutoEnrolmentSummary.dtmTypeDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmTypeDate' in table 'vwEmployeeAutoEnrolmentSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentSummary.dtmTypeDateColumn] = value; }
            }

            public int lngAutoEnrolType {
                get {
                    try { return ((int)(this[this.tablevwEmployeeAutoEnrolmentSummary.lngAutoEnrolTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAutoEnrolType' in table 'vwEmployeeAutoEnrolmentSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentSummary.lngAutoEnrolTypeColumn] = value; }
            }

            public string strStaffNo {
                get {
                    try { return ((string)(this[this.tablevwEmployeeAutoEnrolmentSummary.strStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStaffNo' in table 'vwEmployeeAutoEnrolmentSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentSummary.strStaffNoColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablevwEmployeeAutoEnrolmentSummary.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'vwEmployeeAutoEnrolmentSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentSummary.strSurnameColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tablevwEmployeeAutoEnrolmentSummary.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'vwEmployeeAutoEnrolmentSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentSummary.strForenamesColumn] = value; }
            }

            public string strPensionFundName {
                get {
                    try { return ((string)(this[this.tablevwEmployeeAutoEnrolmentSummary.strPensionFundNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionFundName' in table 'vwEmployeeAutoEnrolmentSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentSummary.strPensionFundNameColumn] = value; }
            }

            public double dblEePercent {
                get {
                    try { return ((double)(this[this.tablevwEmployeeAutoEnrolmentSummary.dblEePercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePercent' in table 'vwEmployeeAutoEnrolmentSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentSummary.dblEePercentColumn] = value; }
            }

            public double dblErPercent {
                get {
                    try { return ((double)(this[this.tablevwEmployeeAutoEnrolmentSummary.dblErPercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErPercent' in table 'vwEmployeeAutoEnrolmentSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentSummary.dblErPercentColumn] = value; }
            }
        }
    }
}
