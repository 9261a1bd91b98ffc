// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyInvoiceStatus : global::System.Data.DataSet {
        private vwCompanyInvoiceStatusDataTable tablevwCompanyInvoiceStatus;

        public dstxCompanyInvoiceStatus() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwCompanyInvoiceStatusDataTable vwCompanyInvoiceStatus { get { return this.tablevwCompanyInvoiceStatus; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyInvoiceStatus cln = ((dstxCompanyInvoiceStatus)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwCompanyInvoiceStatus = ((vwCompanyInvoiceStatusDataTable)(base.Tables["vwCompanyInvoiceStatus"]));
            if ((this.tablevwCompanyInvoiceStatus != null)) {
                this.tablevwCompanyInvoiceStatus.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyInvoiceStatus";
            this.tablevwCompanyInvoiceStatus = new vwCompanyInvoiceStatusDataTable();
            base.Tables.Add(this.tablevwCompanyInvoiceStatus);
        }

        public partial class vwCompanyInvoiceStatusDataTable : global::System.Data.TypedTableBase<vwCompanyInvoiceStatusRow> {
            private global::System.Data.DataColumn columnlngPKCompany;
            private global::System.Data.DataColumn columnlngPKInvoiceLatest;
            private global::System.Data.DataColumn columndtmInvoiceDate;
            private global::System.Data.DataColumn columnlngFKLUInvoiceFrequency;
            private global::System.Data.DataColumn columnlngenmStatus;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrLastInvoiceDate;

            public vwCompanyInvoiceStatusDataTable() {
                this.TableName = "vwCompanyInvoiceStatus";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn lngPKInvoiceLatestColumn { get { return this.columnlngPKInvoiceLatest; } }
            public global::System.Data.DataColumn dtmInvoiceDateColumn { get { return this.columndtmInvoiceDate; } }
            public global::System.Data.DataColumn lngFKLUInvoiceFrequencyColumn { get { return this.columnlngFKLUInvoiceFrequency; } }
            public global::System.Data.DataColumn lngenmStatusColumn { get { return this.columnlngenmStatus; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strLastInvoiceDateColumn { get { return this.columnstrLastInvoiceDate; } }

            public int Count { get { return this.Rows.Count; } }

            public vwCompanyInvoiceStatusRow this[int index] { get { return ((vwCompanyInvoiceStatusRow)(this.Rows[index])); } }

            public void AddvwCompanyInvoiceStatusRow(vwCompanyInvoiceStatusRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwCompanyInvoiceStatusDataTable cln = ((vwCompanyInvoiceStatusDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwCompanyInvoiceStatusDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnlngPKInvoiceLatest = base.Columns["lngPKInvoiceLatest"];
                this.columndtmInvoiceDate = base.Columns["dtmInvoiceDate"];
                this.columnlngFKLUInvoiceFrequency = base.Columns["lngFKLUInvoiceFrequency"];
                this.columnlngenmStatus = base.Columns["lngenmStatus"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrLastInvoiceDate = base.Columns["strLastInvoiceDate"];
            }

            private void InitClass() {
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnlngPKInvoiceLatest = new global::System.Data.DataColumn("lngPKInvoiceLatest", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKInvoiceLatest);
                this.columndtmInvoiceDate = new global::System.Data.DataColumn("dtmInvoiceDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmInvoiceDate);
                this.columnlngFKLUInvoiceFrequency = new global::System.Data.DataColumn("lngFKLUInvoiceFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUInvoiceFrequency);
                this.columnlngenmStatus = new global::System.Data.DataColumn("lngenmStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmStatus);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrLastInvoiceDate = new global::System.Data.DataColumn("strLastInvoiceDate", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLastInvoiceDate);
            }

            public vwCompanyInvoiceStatusRow NewvwCompanyInvoiceStatusRow() { return ((vwCompanyInvoiceStatusRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwCompanyInvoiceStatusRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwCompanyInvoiceStatusRow); }
        }

        public partial class vwCompanyInvoiceStatusRow : global::System.Data.DataRow {
            private vwCompanyInvoiceStatusDataTable tablevwCompanyInvoiceStatus;

            internal vwCompanyInvoiceStatusRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwCompanyInvoiceStatus = ((vwCompanyInvoiceStatusDataTable)(this.Table)); }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwCompanyInvoiceStatus.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwCompanyInvoiceStatus' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyInvoiceStatus.lngPKCompanyColumn] = value; }
            }

            public int lngPKInvoiceLatest {
                get {
                    try { return ((int)(this[this.tablevwCompanyInvoiceStatus.lngPKInvoiceLatestColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKInvoiceLatest' in table 'vwCompanyInvoiceStatus' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyInvoiceStatus.lngPKInvoiceLatestColumn] = value; }
            }

            public global::System.DateTime dtmInvoiceDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwCompanyInvoiceStatus.dtmInvoiceDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmInvoiceDate' in table 'vwCompanyInvoiceStatus' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyInvoiceStatus.dtmInvoiceDateColumn] = value; }
            }

            public int lngFKLUInvoiceFrequency {
                get {
                    try { return ((int)(this[this.tablevwCompanyInvoiceStatus.lngFKLUInvoiceFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUInvoiceFrequency' in table 'vwCompanyInvoiceStatus' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyInvoiceStatus.lngFKLUInvoiceFrequencyColumn] = value; }
            }

            public int lngenmStatus {
                get {
                    try { return ((int)(this[this.tablevwCompanyInvoiceStatus.lngenmStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmStatus' in table 'vwCompanyInvoiceStatus' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyInvoiceStatus.lngenmStatusColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwCompanyInvoiceStatus.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwCompanyInvoiceStatus' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyInvoiceStatus.strCompanyNameColumn] = value; }
            }

            public string strLastInvoiceDate {
                get {
                    try { return ((string)(this[this.tablevwCompanyInvoiceStatus.strLastInvoiceDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLastInvoiceDate' in table 'vwCompanyInvoiceStatus' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyInvoiceStatus.strLastInvoiceDateColumn] = value; }
            }
        }
    }
}
