// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempNewRecord : global::System.Data.DataSet {
        private tblTempNewRecordDataTable tabletblTempNewRecord;

        public dstTempNewRecord() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempNewRecordDataTable tblTempNewRecord { get { return this.tabletblTempNewRecord; } }

        public override global::System.Data.DataSet Clone() {
            dstTempNewRecord cln = ((dstTempNewRecord)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempNewRecord = ((tblTempNewRecordDataTable)(base.Tables["tblTempNewRecord"]));
            if ((this.tabletblTempNewRecord != null)) {
                this.tabletblTempNewRecord.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempNewRecord";
            this.tabletblTempNewRecord = new tblTempNewRecordDataTable();
            base.Tables.Add(this.tabletblTempNewRecord);
        }

        public partial class tblTempNewRecordDataTable : global::System.Data.TypedTableBase<tblTempNewRecordRow> {
            private global::System.Data.DataColumn columnlngPKTempNewRecord;
            private global::System.Data.DataColumn columnlngWebPrimaryKey;
            private global::System.Data.DataColumn columnlngLocalPrimaryKey;
            private global::System.Data.DataColumn columnstrEntityName;
            private global::System.Data.DataColumn columnstrEntityDescription;
            private global::System.Data.DataColumn columnstrRelatedEntityDescription;
            private global::System.Data.DataColumn columnstrXMLData;
            private global::System.Data.DataColumn columnstrDownloadedByUser;
            private global::System.Data.DataColumn columndtmDownloaded;
            private global::System.Data.DataColumn columnlngenmUpdateState;
            private global::System.Data.DataColumn columnlngenmProcessState;
            private global::System.Data.DataColumn columnlngWPKCompany;

            public tblTempNewRecordDataTable() {
                this.TableName = "tblTempNewRecord";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempNewRecordColumn { get { return this.columnlngPKTempNewRecord; } }
            public global::System.Data.DataColumn lngWebPrimaryKeyColumn { get { return this.columnlngWebPrimaryKey; } }
            public global::System.Data.DataColumn lngLocalPrimaryKeyColumn { get { return this.columnlngLocalPrimaryKey; } }
            public global::System.Data.DataColumn strEntityNameColumn { get { return this.columnstrEntityName; } }
            public global::System.Data.DataColumn strEntityDescriptionColumn { get { return this.columnstrEntityDescription; } }
            public global::System.Data.DataColumn strRelatedEntityDescriptionColumn { get { return this.columnstrRelatedEntityDescription; } }
            public global::System.Data.DataColumn strXMLDataColumn { get { return this.columnstrXMLData; } }
            public global::System.Data.DataColumn strDownloadedByUserColumn { get { return this.columnstrDownloadedByUser; } }
            public global::System.Data.DataColumn dtmDownloadedColumn { get { return this.columndtmDownloaded; } }
            public global::System.Data.DataColumn lngenmUpdateStateColumn { get { return this.columnlngenmUpdateState; } }
            public global::System.Data.DataColumn lngenmProcessStateColumn { get { return this.columnlngenmProcessState; } }
            public global::System.Data.DataColumn lngWPKCompanyColumn { get { return this.columnlngWPKCompany; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempNewRecordRow this[int index] { get { return ((tblTempNewRecordRow)(this.Rows[index])); } }

            public void AddtblTempNewRecordRow(tblTempNewRecordRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempNewRecordDataTable cln = ((tblTempNewRecordDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempNewRecordDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempNewRecord = base.Columns["lngPKTempNewRecord"];
                this.columnlngWebPrimaryKey = base.Columns["lngWebPrimaryKey"];
                this.columnlngLocalPrimaryKey = base.Columns["lngLocalPrimaryKey"];
                this.columnstrEntityName = base.Columns["strEntityName"];
                this.columnstrEntityDescription = base.Columns["strEntityDescription"];
                this.columnstrRelatedEntityDescription = base.Columns["strRelatedEntityDescription"];
                this.columnstrXMLData = base.Columns["strXMLData"];
                this.columnstrDownloadedByUser = base.Columns["strDownloadedByUser"];
                this.columndtmDownloaded = base.Columns["dtmDownloaded"];
                this.columnlngenmUpdateState = base.Columns["lngenmUpdateState"];
                this.columnlngenmProcessState = base.Columns["lngenmProcessState"];
                this.columnlngWPKCompany = base.Columns["lngWPKCompany"];
            }

            private void InitClass() {
                this.columnlngPKTempNewRecord = new global::System.Data.DataColumn("lngPKTempNewRecord", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempNewRecord);
                this.columnlngWebPrimaryKey = new global::System.Data.DataColumn("lngWebPrimaryKey", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWebPrimaryKey);
                this.columnlngLocalPrimaryKey = new global::System.Data.DataColumn("lngLocalPrimaryKey", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLocalPrimaryKey);
                this.columnstrEntityName = new global::System.Data.DataColumn("strEntityName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEntityName);
                this.columnstrEntityDescription = new global::System.Data.DataColumn("strEntityDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEntityDescription);
                this.columnstrRelatedEntityDescription = new global::System.Data.DataColumn("strRelatedEntityDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRelatedEntityDescription);
                this.columnstrXMLData = new global::System.Data.DataColumn("strXMLData", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrXMLData);
                this.columnstrDownloadedByUser = new global::System.Data.DataColumn("strDownloadedByUser", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDownloadedByUser);
                this.columndtmDownloaded = new global::System.Data.DataColumn("dtmDownloaded", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDownloaded);
                this.columnlngenmUpdateState = new global::System.Data.DataColumn("lngenmUpdateState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmUpdateState);
                this.columnlngenmProcessState = new global::System.Data.DataColumn("lngenmProcessState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmProcessState);
                this.columnlngWPKCompany = new global::System.Data.DataColumn("lngWPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKCompany);
            }

            public tblTempNewRecordRow NewtblTempNewRecordRow() { return ((tblTempNewRecordRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempNewRecordRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempNewRecordRow); }
        }

        public partial class tblTempNewRecordRow : global::System.Data.DataRow {
            private tblTempNewRecordDataTable tabletblTempNewRecord;

            internal tblTempNewRecordRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempNewRecord = ((tblTempNewRecordDataTable)(this.Table)); }

            public int lngPKTempNewRecord {
                get {
                    try { return ((int)(this[this.tabletblTempNewRecord.lngPKTempNewRecordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempNewRecord' in table 'tblTempNewRecord' is DBNull.", e); }
                }
                set { this[this.tabletblTempNewRecord.lngPKTempNewRecordColumn] = value; }
            }

            public long lngWebPrimaryKey {
                get {
                    try { return ((long)(this[this.tabletblTempNewRecord.lngWebPrimaryKeyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWebPrimaryKey' in table 'tblTempNewRecord' is DBNull.", e); }
                }
                set { this[this.tabletblTempNewRecord.lngWebPrimaryKeyColumn] = value; }
            }

            public int lngLocalPrimaryKey {
                get {
                    try { return ((int)(this[this.tabletblTempNewRecord.lngLocalPrimaryKeyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLocalPrimaryKey' in table 'tblTempNewRecord' is DBNull.", e); }
                }
                set { this[this.tabletblTempNewRecord.lngLocalPrimaryKeyColumn] = value; }
            }

            public string strEntityName {
                get {
                    try { return ((string)(this[this.tabletblTempNewRecord.strEntityNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEntityName' in table 'tblTempNewRecord' is DBNull.", e); }
                }
                set { this[this.tabletblTempNewRecord.strEntityNameColumn] = value; }
            }

            public string strEntityDescription {
                get {
                    try { return ((string)(this[this.tabletblTempNewRecord.strEntityDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEntityDescription' in table 'tblTempNewRecord' is DBNull.", e); }
                }
                set { this[this.tabletblTempNewRecord.strEntityDescriptionColumn] = value; }
            }

            public string strRelatedEntityDescription {
                get {
                    try { return ((string)(this[this.tabletblTempNewRecord.strRelatedEntityDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRelatedEntityDescription' in table 'tblTempNewRecord' is DBNull.", e); }
                }
                set { this[this.tabletblTempNewRecord.strRelatedEntityDescriptionColumn] = value; }
            }

            public string strXMLData {
                get {
                    try { return ((string)(this[this.tabletblTempNewRecord.strXMLDataColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strXMLData' in table 'tblTempNewRecord' is DBNull.", e); }
                }
                set { this[this.tabletblTempNewRecord.strXMLDataColumn] = value; }
            }

            public string strDownloadedByUser {
                get {
                    try { return ((string)(this[this.tabletblTempNewRecord.strDownloadedByUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDownloadedByUser' in table 'tblTempNewRecord' is DBNull.", e); }
                }
                set { this[this.tabletblTempNewRecord.strDownloadedByUserColumn] = value; }
            }

            public global::System.DateTime dtmDownloaded {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTempNewRecord.dtmDownloadedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDownloaded' in table 'tblTempNewRecord' is DBNull.", e); }
                }
                set { this[this.tabletblTempNewRecord.dtmDownloadedColumn] = value; }
            }

            public int lngenmUpdateState {
                get {
                    try { return ((int)(this[this.tabletblTempNewRecord.lngenmUpdateStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmUpdateState' in table 'tblTempNewRecord' is DBNull.", e); }
                }
                set { this[this.tabletblTempNewRecord.lngenmUpdateStateColumn] = value; }
            }

            public int lngenmProcessState {
                get {
                    try { return ((int)(this[this.tabletblTempNewRecord.lngenmProcessStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmProcessState' in table 'tblTempNewRecord' is DBNull.", e); }
                }
                set { this[this.tabletblTempNewRecord.lngenmProcessStateColumn] = value; }
            }

            public int lngWPKCompany {
                get {
                    try { return ((int)(this[this.tabletblTempNewRecord.lngWPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKCompany' in table 'tblTempNewRecord' is DBNull.", e); }
                }
                set { this[this.tabletblTempNewRecord.lngWPKCompanyColumn] = value; }
            }
        }
    }
}
