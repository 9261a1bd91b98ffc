// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempSync : global::System.Data.DataSet {
        private tblTempSyncDataTable tabletblTempSync;

        public dstTempSync() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempSyncDataTable tblTempSync { get { return this.tabletblTempSync; } }

        public override global::System.Data.DataSet Clone() {
            dstTempSync cln = ((dstTempSync)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempSync = ((tblTempSyncDataTable)(base.Tables["tblTempSync"]));
            if ((this.tabletblTempSync != null)) {
                this.tabletblTempSync.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempSync";
            this.tabletblTempSync = new tblTempSyncDataTable();
            base.Tables.Add(this.tabletblTempSync);
        }

        public partial class tblTempSyncDataTable : global::System.Data.TypedTableBase<tblTempSyncRow> {
            private global::System.Data.DataColumn columnlngPKTempSync;
            private global::System.Data.DataColumn columnlngWebPrimaryKey;
            private global::System.Data.DataColumn columnlngLocalPrimaryKey;
            private global::System.Data.DataColumn columnlngenmOperation;
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;
            private global::System.Data.DataColumn columnstrEntityName;
            private global::System.Data.DataColumn columnlngWFKCompany;

            public tblTempSyncDataTable() {
                this.TableName = "tblTempSync";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempSyncColumn { get { return this.columnlngPKTempSync; } }
            public global::System.Data.DataColumn lngWebPrimaryKeyColumn { get { return this.columnlngWebPrimaryKey; } }
            public global::System.Data.DataColumn lngLocalPrimaryKeyColumn { get { return this.columnlngLocalPrimaryKey; } }
            public global::System.Data.DataColumn lngenmOperationColumn { get { return this.columnlngenmOperation; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }
            public global::System.Data.DataColumn strEntityNameColumn { get { return this.columnstrEntityName; } }
            public global::System.Data.DataColumn lngWFKCompanyColumn { get { return this.columnlngWFKCompany; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempSyncRow this[int index] { get { return ((tblTempSyncRow)(this.Rows[index])); } }

            public void AddtblTempSyncRow(tblTempSyncRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempSyncDataTable cln = ((tblTempSyncDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempSyncDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempSync = base.Columns["lngPKTempSync"];
                this.columnlngWebPrimaryKey = base.Columns["lngWebPrimaryKey"];
                this.columnlngLocalPrimaryKey = base.Columns["lngLocalPrimaryKey"];
                this.columnlngenmOperation = base.Columns["lngenmOperation"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
                this.columnstrEntityName = base.Columns["strEntityName"];
                this.columnlngWFKCompany = base.Columns["lngWFKCompany"];
            }

            private void InitClass() {
                this.columnlngPKTempSync = new global::System.Data.DataColumn("lngPKTempSync", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempSync);
                this.columnlngWebPrimaryKey = new global::System.Data.DataColumn("lngWebPrimaryKey", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWebPrimaryKey);
                this.columnlngLocalPrimaryKey = new global::System.Data.DataColumn("lngLocalPrimaryKey", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLocalPrimaryKey);
                this.columnlngenmOperation = new global::System.Data.DataColumn("lngenmOperation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmOperation);
                this.columnlngenmPortalRowStatus = new global::System.Data.DataColumn("lngenmPortalRowStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalRowStatus);
                this.columnstrEntityName = new global::System.Data.DataColumn("strEntityName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEntityName);
                this.columnlngWFKCompany = new global::System.Data.DataColumn("lngWFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWFKCompany);
            }

            public tblTempSyncRow NewtblTempSyncRow() { return ((tblTempSyncRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempSyncRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempSyncRow); }
        }

        public partial class tblTempSyncRow : global::System.Data.DataRow {
            private tblTempSyncDataTable tabletblTempSync;

            internal tblTempSyncRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempSync = ((tblTempSyncDataTable)(this.Table)); }

            public int lngPKTempSync {
                get {
                    try { return ((int)(this[this.tabletblTempSync.lngPKTempSyncColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempSync' in table 'tblTempSync' is DBNull.", e); }
                }
                set { this[this.tabletblTempSync.lngPKTempSyncColumn] = value; }
            }

            public long lngWebPrimaryKey {
                get {
                    try { return ((long)(this[this.tabletblTempSync.lngWebPrimaryKeyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWebPrimaryKey' in table 'tblTempSync' is DBNull.", e); }
                }
                set { this[this.tabletblTempSync.lngWebPrimaryKeyColumn] = value; }
            }

            public int lngLocalPrimaryKey {
                get {
                    try { return ((int)(this[this.tabletblTempSync.lngLocalPrimaryKeyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLocalPrimaryKey' in table 'tblTempSync' is DBNull.", e); }
                }
                set { this[this.tabletblTempSync.lngLocalPrimaryKeyColumn] = value; }
            }

            public int lngenmOperation {
                get {
                    try { return ((int)(this[this.tabletblTempSync.lngenmOperationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmOperation' in table 'tblTempSync' is DBNull.", e); }
                }
                set { this[this.tabletblTempSync.lngenmOperationColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tabletblTempSync.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'tblTempSync' is DBNull.", e); }
                }
                set { this[this.tabletblTempSync.lngenmPortalRowStatusColumn] = value; }
            }

            public string strEntityName {
                get {
                    try { return ((string)(this[this.tabletblTempSync.strEntityNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEntityName' in table 'tblTempSync' is DBNull.", e); }
                }
                set { this[this.tabletblTempSync.strEntityNameColumn] = value; }
            }

            public int lngWFKCompany {
                get {
                    try { return ((int)(this[this.tabletblTempSync.lngWFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKCompany' in table 'tblTempSync' is DBNull.", e); }
                }
                set { this[this.tabletblTempSync.lngWFKCompanyColumn] = value; }
            }
        }
    }
}
