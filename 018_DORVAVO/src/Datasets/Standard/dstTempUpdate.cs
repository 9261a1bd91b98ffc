// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempUpdate : global::System.Data.DataSet {
        private tblTempUpdateDataTable tabletblTempUpdate;

        public dstTempUpdate() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempUpdateDataTable tblTempUpdate { get { return this.tabletblTempUpdate; } }

        public override global::System.Data.DataSet Clone() {
            dstTempUpdate cln = ((dstTempUpdate)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempUpdate = ((tblTempUpdateDataTable)(base.Tables["tblTempUpdate"]));
            if ((this.tabletblTempUpdate != null)) {
                this.tabletblTempUpdate.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempUpdate";
            this.tabletblTempUpdate = new tblTempUpdateDataTable();
            base.Tables.Add(this.tabletblTempUpdate);
        }

        public partial class tblTempUpdateDataTable : global::System.Data.TypedTableBase<tblTempUpdateRow> {
            private global::System.Data.DataColumn columnlngPKTempUpdate;
            private global::System.Data.DataColumn columnlngWFKTempUpdate;
            private global::System.Data.DataColumn columnlngWebPrimaryKey;
            private global::System.Data.DataColumn columnstrTableName;
            private global::System.Data.DataColumn columnstrFieldName;
            private global::System.Data.DataColumn columnstrNewValue;
            private global::System.Data.DataColumn columnstrOldValue;
            private global::System.Data.DataColumn columnstrCreatedByUser;
            private global::System.Data.DataColumn columndtmCreated;
            private global::System.Data.DataColumn columnlngenmRowState;
            private global::System.Data.DataColumn columnstrDataType;
            private global::System.Data.DataColumn columnlngenmUpdateState;
            private global::System.Data.DataColumn columnlngenmProcessState;
            private global::System.Data.DataColumn columnstrParentName;
            private global::System.Data.DataColumn columnlngParentWebPrimaryKey;
            private global::System.Data.DataColumn columnlngWFKCompany;

            public tblTempUpdateDataTable() {
                this.TableName = "tblTempUpdate";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempUpdateColumn { get { return this.columnlngPKTempUpdate; } }
            public global::System.Data.DataColumn lngWFKTempUpdateColumn { get { return this.columnlngWFKTempUpdate; } }
            public global::System.Data.DataColumn lngWebPrimaryKeyColumn { get { return this.columnlngWebPrimaryKey; } }
            public global::System.Data.DataColumn strTableNameColumn { get { return this.columnstrTableName; } }
            public global::System.Data.DataColumn strFieldNameColumn { get { return this.columnstrFieldName; } }
            public global::System.Data.DataColumn strNewValueColumn { get { return this.columnstrNewValue; } }
            public global::System.Data.DataColumn strOldValueColumn { get { return this.columnstrOldValue; } }
            public global::System.Data.DataColumn strCreatedByUserColumn { get { return this.columnstrCreatedByUser; } }
            public global::System.Data.DataColumn dtmCreatedColumn { get { return this.columndtmCreated; } }
            public global::System.Data.DataColumn lngenmRowStateColumn { get { return this.columnlngenmRowState; } }
            public global::System.Data.DataColumn strDataTypeColumn { get { return this.columnstrDataType; } }
            public global::System.Data.DataColumn lngenmUpdateStateColumn { get { return this.columnlngenmUpdateState; } }
            public global::System.Data.DataColumn lngenmProcessStateColumn { get { return this.columnlngenmProcessState; } }
            public global::System.Data.DataColumn strParentNameColumn { get { return this.columnstrParentName; } }
            public global::System.Data.DataColumn lngParentWebPrimaryKeyColumn { get { return this.columnlngParentWebPrimaryKey; } }
            public global::System.Data.DataColumn lngWFKCompanyColumn { get { return this.columnlngWFKCompany; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempUpdateRow this[int index] { get { return ((tblTempUpdateRow)(this.Rows[index])); } }

            public void AddtblTempUpdateRow(tblTempUpdateRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempUpdateDataTable cln = ((tblTempUpdateDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempUpdateDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempUpdate = base.Columns["lngPKTempUpdate"];
                this.columnlngWFKTempUpdate = base.Columns["lngWFKTempUpdate"];
                this.columnlngWebPrimaryKey = base.Columns["lngWebPrimaryKey"];
                this.columnstrTableName = base.Columns["strTableName"];
                this.columnstrFieldName = base.Columns["strFieldName"];
                this.columnstrNewValue = base.Columns["strNewValue"];
                this.columnstrOldValue = base.Columns["strOldValue"];
                this.columnstrCreatedByUser = base.Columns["strCreatedByUser"];
                this.columndtmCreated = base.Columns["dtmCreated"];
                this.columnlngenmRowState = base.Columns["lngenmRowState"];
                this.columnstrDataType = base.Columns["strDataType"];
                this.columnlngenmUpdateState = base.Columns["lngenmUpdateState"];
                this.columnlngenmProcessState = base.Columns["lngenmProcessState"];
                this.columnstrParentName = base.Columns["strParentName"];
                this.columnlngParentWebPrimaryKey = base.Columns["lngParentWebPrimaryKey"];
                this.columnlngWFKCompany = base.Columns["lngWFKCompany"];
            }

            private void InitClass() {
                this.columnlngPKTempUpdate = new global::System.Data.DataColumn("lngPKTempUpdate", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempUpdate);
                this.columnlngWFKTempUpdate = new global::System.Data.DataColumn("lngWFKTempUpdate", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWFKTempUpdate);
                this.columnlngWebPrimaryKey = new global::System.Data.DataColumn("lngWebPrimaryKey", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWebPrimaryKey);
                this.columnstrTableName = new global::System.Data.DataColumn("strTableName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTableName);
                this.columnstrFieldName = new global::System.Data.DataColumn("strFieldName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFieldName);
                this.columnstrNewValue = new global::System.Data.DataColumn("strNewValue", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNewValue);
                this.columnstrOldValue = new global::System.Data.DataColumn("strOldValue", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrOldValue);
                this.columnstrCreatedByUser = new global::System.Data.DataColumn("strCreatedByUser", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCreatedByUser);
                this.columndtmCreated = new global::System.Data.DataColumn("dtmCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreated);
                this.columnlngenmRowState = new global::System.Data.DataColumn("lngenmRowState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRowState);
                this.columnstrDataType = new global::System.Data.DataColumn("strDataType", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDataType);
                this.columnlngenmUpdateState = new global::System.Data.DataColumn("lngenmUpdateState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmUpdateState);
                this.columnlngenmProcessState = new global::System.Data.DataColumn("lngenmProcessState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmProcessState);
                this.columnstrParentName = new global::System.Data.DataColumn("strParentName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrParentName);
                this.columnlngParentWebPrimaryKey = new global::System.Data.DataColumn("lngParentWebPrimaryKey", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngParentWebPrimaryKey);
                this.columnlngWFKCompany = new global::System.Data.DataColumn("lngWFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWFKCompany);
            }

            public tblTempUpdateRow NewtblTempUpdateRow() { return ((tblTempUpdateRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempUpdateRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempUpdateRow); }
        }

        public partial class tblTempUpdateRow : global::System.Data.DataRow {
            private tblTempUpdateDataTable tabletblTempUpdate;

            internal tblTempUpdateRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempUpdate = ((tblTempUpdateDataTable)(this.Table)); }

            public int lngPKTempUpdate {
                get {
                    try { return ((int)(this[this.tabletblTempUpdate.lngPKTempUpdateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempUpdate' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.lngPKTempUpdateColumn] = value; }
            }

            public long lngWFKTempUpdate {
                get {
                    try { return ((long)(this[this.tabletblTempUpdate.lngWFKTempUpdateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKTempUpdate' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.lngWFKTempUpdateColumn] = value; }
            }

            public int lngWebPrimaryKey {
                get {
                    try { return ((int)(this[this.tabletblTempUpdate.lngWebPrimaryKeyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWebPrimaryKey' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.lngWebPrimaryKeyColumn] = value; }
            }

            public string strTableName {
                get {
                    try { return ((string)(this[this.tabletblTempUpdate.strTableNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTableName' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.strTableNameColumn] = value; }
            }

            public string strFieldName {
                get {
                    try { return ((string)(this[this.tabletblTempUpdate.strFieldNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFieldName' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.strFieldNameColumn] = value; }
            }

            public string strNewValue {
                get {
                    try { return ((string)(this[this.tabletblTempUpdate.strNewValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNewValue' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.strNewValueColumn] = value; }
            }

            public string strOldValue {
                get {
                    try { return ((string)(this[this.tabletblTempUpdate.strOldValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOldValue' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.strOldValueColumn] = value; }
            }

            public string strCreatedByUser {
                get {
                    try { return ((string)(this[this.tabletblTempUpdate.strCreatedByUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCreatedByUser' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.strCreatedByUserColumn] = value; }
            }

            public global::System.DateTime dtmCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTempUpdate.dtmCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreated' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.dtmCreatedColumn] = value; }
            }

            public int lngenmRowState {
                get {
                    try { return ((int)(this[this.tabletblTempUpdate.lngenmRowStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRowState' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.lngenmRowStateColumn] = value; }
            }

            public string strDataType {
                get {
                    try { return ((string)(this[this.tabletblTempUpdate.strDataTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDataType' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.strDataTypeColumn] = value; }
            }

            public int lngenmUpdateState {
                get {
                    try { return ((int)(this[this.tabletblTempUpdate.lngenmUpdateStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmUpdateState' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.lngenmUpdateStateColumn] = value; }
            }

            public int lngenmProcessState {
                get {
                    try { return ((int)(this[this.tabletblTempUpdate.lngenmProcessStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmProcessState' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.lngenmProcessStateColumn] = value; }
            }

            public string strParentName {
                get {
                    try { return ((string)(this[this.tabletblTempUpdate.strParentNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strParentName' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.strParentNameColumn] = value; }
            }

            public long lngParentWebPrimaryKey {
                get {
                    try { return ((long)(this[this.tabletblTempUpdate.lngParentWebPrimaryKeyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngParentWebPrimaryKey' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.lngParentWebPrimaryKeyColumn] = value; }
            }

            public int lngWFKCompany {
                get {
                    try { return ((int)(this[this.tabletblTempUpdate.lngWFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKCompany' in table 'tblTempUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempUpdate.lngWFKCompanyColumn] = value; }
            }
        }
    }
}
