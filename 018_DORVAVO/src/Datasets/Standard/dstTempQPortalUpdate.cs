// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempQPortalUpdate : global::System.Data.DataSet {
        private tblTempQPortalUpdateDataTable tabletblTempQPortalUpdate;

        public dstTempQPortalUpdate() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempQPortalUpdateDataTable tblTempQPortalUpdate { get { return this.tabletblTempQPortalUpdate; } }

        public override global::System.Data.DataSet Clone() {
            dstTempQPortalUpdate cln = ((dstTempQPortalUpdate)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempQPortalUpdate = ((tblTempQPortalUpdateDataTable)(base.Tables["tblTempQPortalUpdate"]));
            if ((this.tabletblTempQPortalUpdate != null)) {
                this.tabletblTempQPortalUpdate.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempQPortalUpdate";
            this.tabletblTempQPortalUpdate = new tblTempQPortalUpdateDataTable();
            base.Tables.Add(this.tabletblTempQPortalUpdate);
        }

        public partial class tblTempQPortalUpdateDataTable : global::System.Data.TypedTableBase<tblTempQPortalUpdateRow> {
            private global::System.Data.DataColumn columnlngPKTempQPortalUpdate;
            private global::System.Data.DataColumn columnstrTable;
            private global::System.Data.DataColumn columnlngPrimaryKey;
            private global::System.Data.DataColumn columnstrField;
            private global::System.Data.DataColumn columnstrOldValue;
            private global::System.Data.DataColumn columnstrNewValue;
            private global::System.Data.DataColumn columndtmDateChanged;

            public tblTempQPortalUpdateDataTable() {
                this.TableName = "tblTempQPortalUpdate";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempQPortalUpdateColumn { get { return this.columnlngPKTempQPortalUpdate; } }
            public global::System.Data.DataColumn strTableColumn { get { return this.columnstrTable; } }
            public global::System.Data.DataColumn lngPrimaryKeyColumn { get { return this.columnlngPrimaryKey; } }
            public global::System.Data.DataColumn strFieldColumn { get { return this.columnstrField; } }
            public global::System.Data.DataColumn strOldValueColumn { get { return this.columnstrOldValue; } }
            public global::System.Data.DataColumn strNewValueColumn { get { return this.columnstrNewValue; } }
            public global::System.Data.DataColumn dtmDateChangedColumn { get { return this.columndtmDateChanged; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempQPortalUpdateRow this[int index] { get { return ((tblTempQPortalUpdateRow)(this.Rows[index])); } }

            public void AddtblTempQPortalUpdateRow(tblTempQPortalUpdateRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempQPortalUpdateDataTable cln = ((tblTempQPortalUpdateDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempQPortalUpdateDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempQPortalUpdate = base.Columns["lngPKTempQPortalUpdate"];
                this.columnstrTable = base.Columns["strTable"];
                this.columnlngPrimaryKey = base.Columns["lngPrimaryKey"];
                this.columnstrField = base.Columns["strField"];
                this.columnstrOldValue = base.Columns["strOldValue"];
                this.columnstrNewValue = base.Columns["strNewValue"];
                this.columndtmDateChanged = base.Columns["dtmDateChanged"];
            }

            private void InitClass() {
                this.columnlngPKTempQPortalUpdate = new global::System.Data.DataColumn("lngPKTempQPortalUpdate", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempQPortalUpdate);
                this.columnstrTable = new global::System.Data.DataColumn("strTable", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTable);
                this.columnlngPrimaryKey = new global::System.Data.DataColumn("lngPrimaryKey", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPrimaryKey);
                this.columnstrField = new global::System.Data.DataColumn("strField", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrField);
                this.columnstrOldValue = new global::System.Data.DataColumn("strOldValue", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrOldValue);
                this.columnstrNewValue = new global::System.Data.DataColumn("strNewValue", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNewValue);
                this.columndtmDateChanged = new global::System.Data.DataColumn("dtmDateChanged", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateChanged);
            }

            public tblTempQPortalUpdateRow NewtblTempQPortalUpdateRow() { return ((tblTempQPortalUpdateRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempQPortalUpdateRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempQPortalUpdateRow); }
        }

        public partial class tblTempQPortalUpdateRow : global::System.Data.DataRow {
            private tblTempQPortalUpdateDataTable tabletblTempQPortalUpdate;

            internal tblTempQPortalUpdateRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempQPortalUpdate = ((tblTempQPortalUpdateDataTable)(this.Table)); }

            public int lngPKTempQPortalUpdate {
                get {
                    try { return ((int)(this[this.tabletblTempQPortalUpdate.lngPKTempQPortalUpdateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempQPortalUpdate' in table 'tblTempQPortalUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempQPortalUpdate.lngPKTempQPortalUpdateColumn] = value; }
            }

            public string strTable {
                get {
                    try { return ((string)(this[this.tabletblTempQPortalUpdate.strTableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTable' in table 'tblTempQPortalUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempQPortalUpdate.strTableColumn] = value; }
            }

            public int lngPrimaryKey {
                get {
                    try { return ((int)(this[this.tabletblTempQPortalUpdate.lngPrimaryKeyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPrimaryKey' in table 'tblTempQPortalUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempQPortalUpdate.lngPrimaryKeyColumn] = value; }
            }

            public string strField {
                get {
                    try { return ((string)(this[this.tabletblTempQPortalUpdate.strFieldColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strField' in table 'tblTempQPortalUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempQPortalUpdate.strFieldColumn] = value; }
            }

            public string strOldValue {
                get {
                    try { return ((string)(this[this.tabletblTempQPortalUpdate.strOldValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOldValue' in table 'tblTempQPortalUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempQPortalUpdate.strOldValueColumn] = value; }
            }

            public string strNewValue {
                get {
                    try { return ((string)(this[this.tabletblTempQPortalUpdate.strNewValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNewValue' in table 'tblTempQPortalUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempQPortalUpdate.strNewValueColumn] = value; }
            }

            public global::System.DateTime dtmDateChanged {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTempQPortalUpdate.dtmDateChangedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateChanged' in table 'tblTempQPortalUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempQPortalUpdate.dtmDateChangedColumn] = value; }
            }
        }
    }
}
