// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxTempNewRecordsSummary : global::System.Data.DataSet {
        private vwTempNewRecordsSummaryDataTable tablevwTempNewRecordsSummary;

        public dstxTempNewRecordsSummary() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwTempNewRecordsSummaryDataTable vwTempNewRecordsSummary { get { return this.tablevwTempNewRecordsSummary; } }

        public override global::System.Data.DataSet Clone() {
            dstxTempNewRecordsSummary cln = ((dstxTempNewRecordsSummary)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwTempNewRecordsSummary = ((vwTempNewRecordsSummaryDataTable)(base.Tables["vwTempNewRecordsSummary"]));
            if ((this.tablevwTempNewRecordsSummary != null)) {
                this.tablevwTempNewRecordsSummary.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxTempNewRecordsSummary";
            this.tablevwTempNewRecordsSummary = new vwTempNewRecordsSummaryDataTable();
            base.Tables.Add(this.tablevwTempNewRecordsSummary);
        }

        public partial class vwTempNewRecordsSummaryDataTable : global::System.Data.TypedTableBase<vwTempNewRecordsSummaryRow> {
            private global::System.Data.DataColumn columnstrEntityName;
            private global::System.Data.DataColumn columnstrRelatedEntityDescription;
            private global::System.Data.DataColumn columnstrEntityDescription;
            private global::System.Data.DataColumn columnstrDownloadedByUser;
            private global::System.Data.DataColumn columndtmDownloaded;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnlngWebPrimaryKey;

            public vwTempNewRecordsSummaryDataTable() {
                this.TableName = "vwTempNewRecordsSummary";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strEntityNameColumn { get { return this.columnstrEntityName; } }
            public global::System.Data.DataColumn strRelatedEntityDescriptionColumn { get { return this.columnstrRelatedEntityDescription; } }
            public global::System.Data.DataColumn strEntityDescriptionColumn { get { return this.columnstrEntityDescription; } }
            public global::System.Data.DataColumn strDownloadedByUserColumn { get { return this.columnstrDownloadedByUser; } }
            public global::System.Data.DataColumn dtmDownloadedColumn { get { return this.columndtmDownloaded; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn lngWebPrimaryKeyColumn { get { return this.columnlngWebPrimaryKey; } }

            public int Count { get { return this.Rows.Count; } }

            public vwTempNewRecordsSummaryRow this[int index] { get { return ((vwTempNewRecordsSummaryRow)(this.Rows[index])); } }

            public void AddvwTempNewRecordsSummaryRow(vwTempNewRecordsSummaryRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwTempNewRecordsSummaryDataTable cln = ((vwTempNewRecordsSummaryDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwTempNewRecordsSummaryDataTable(); }

            internal void InitVars() {
                this.columnstrEntityName = base.Columns["strEntityName"];
                this.columnstrRelatedEntityDescription = base.Columns["strRelatedEntityDescription"];
                this.columnstrEntityDescription = base.Columns["strEntityDescription"];
                this.columnstrDownloadedByUser = base.Columns["strDownloadedByUser"];
                this.columndtmDownloaded = base.Columns["dtmDownloaded"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnlngWebPrimaryKey = base.Columns["lngWebPrimaryKey"];
            }

            private void InitClass() {
                this.columnstrEntityName = new global::System.Data.DataColumn("strEntityName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEntityName);
                this.columnstrRelatedEntityDescription = new global::System.Data.DataColumn("strRelatedEntityDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRelatedEntityDescription);
                this.columnstrEntityDescription = new global::System.Data.DataColumn("strEntityDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEntityDescription);
                this.columnstrDownloadedByUser = new global::System.Data.DataColumn("strDownloadedByUser", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDownloadedByUser);
                this.columndtmDownloaded = new global::System.Data.DataColumn("dtmDownloaded", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDownloaded);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnlngWebPrimaryKey = new global::System.Data.DataColumn("lngWebPrimaryKey", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWebPrimaryKey);
            }

            public vwTempNewRecordsSummaryRow NewvwTempNewRecordsSummaryRow() { return ((vwTempNewRecordsSummaryRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwTempNewRecordsSummaryRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwTempNewRecordsSummaryRow); }
        }

        public partial class vwTempNewRecordsSummaryRow : global::System.Data.DataRow {
            private vwTempNewRecordsSummaryDataTable tablevwTempNewRecordsSummary;

            internal vwTempNewRecordsSummaryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwTempNewRecordsSummary = ((vwTempNewRecordsSummaryDataTable)(this.Table)); }

            public string strEntityName {
                get {
                    try { return ((string)(this[this.tablevwTempNewRecordsSummary.strEntityNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEntityName' in table 'vwTempNewRecordsSummary' is DBNull.", e); }
                }
                set { this[this.tablevwTempNewRecordsSummary.strEntityNameColumn] = value; }
            }

            public string strRelatedEntityDescription {
                get {
                    try { return ((string)(this[this.tablevwTempNewRecordsSummary.strRelatedEntityDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRelatedEntityDescription' in table 'vwTempNewRecordsSummary' is DBNull.", e); }
                }
                set { this[this.tablevwTempNewRecordsSummary.strRelatedEntityDescriptionColumn] = value; }
            }

            public string strEntityDescription {
                get {
                    try { return ((string)(this[this.tablevwTempNewRecordsSummary.strEntityDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEntityDescription' in table 'vwTempNewRecordsSummary' is DBNull.", e); }
                }
                set { this[this.tablevwTempNewRecordsSummary.strEntityDescriptionColumn] = value; }
            }

            public string strDownloadedByUser {
                get {
                    try { return ((string)(this[this.tablevwTempNewRecordsSummary.strDownloadedByUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDownloadedByUser' in table 'vwTempNewRecordsSummary' is DBNull.", e); }
                }
                set { this[this.tablevwTempNewRecordsSummary.strDownloadedByUserColumn] = value; }
            }

            public global::System.DateTime dtmDownloaded {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwTempNewRecordsSummary.dtmDownloadedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDownloaded' in table 'vwTempNewRecordsSummary' is DBNull.", e); }
                }
                set { this[this.tablevwTempNewRecordsSummary.dtmDownloadedColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwTempNewRecordsSummary.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwTempNewRecordsSummary' is DBNull.", e); }
                }
                set { this[this.tablevwTempNewRecordsSummary.strCompanyNameColumn] = value; }
            }

            public long lngWebPrimaryKey {
                get {
                    try { return ((long)(this[this.tablevwTempNewRecordsSummary.lngWebPrimaryKeyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWebPrimaryKey' in table 'vwTempNewRecordsSummary' is DBNull.", e); }
                }
                set { this[this.tablevwTempNewRecordsSummary.lngWebPrimaryKeyColumn] = value; }
            }
        }
    }
}
