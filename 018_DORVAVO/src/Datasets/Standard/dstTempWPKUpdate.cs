// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempWPKUpdate : global::System.Data.DataSet {
        private tblTempWPKUpdateDataTable tabletblTempWPKUpdate;

        public dstTempWPKUpdate() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempWPKUpdateDataTable tblTempWPKUpdate { get { return this.tabletblTempWPKUpdate; } }

        public override global::System.Data.DataSet Clone() {
            dstTempWPKUpdate cln = ((dstTempWPKUpdate)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempWPKUpdate = ((tblTempWPKUpdateDataTable)(base.Tables["tblTempWPKUpdate"]));
            if ((this.tabletblTempWPKUpdate != null)) {
                this.tabletblTempWPKUpdate.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempWPKUpdate";
            this.tabletblTempWPKUpdate = new tblTempWPKUpdateDataTable();
            base.Tables.Add(this.tabletblTempWPKUpdate);
        }

        public partial class tblTempWPKUpdateDataTable : global::System.Data.TypedTableBase<tblTempWPKUpdateRow> {
            private global::System.Data.DataColumn columnlngPKTempWPKUpdate;
            private global::System.Data.DataColumn columnlngLocalPrimaryKey;
            private global::System.Data.DataColumn columnlngWebPrimaryKey;
            private global::System.Data.DataColumn columnlngenmProcessState;
            private global::System.Data.DataColumn columnstrEntityName;

            public tblTempWPKUpdateDataTable() {
                this.TableName = "tblTempWPKUpdate";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempWPKUpdateColumn { get { return this.columnlngPKTempWPKUpdate; } }
            public global::System.Data.DataColumn lngLocalPrimaryKeyColumn { get { return this.columnlngLocalPrimaryKey; } }
            public global::System.Data.DataColumn lngWebPrimaryKeyColumn { get { return this.columnlngWebPrimaryKey; } }
            public global::System.Data.DataColumn lngenmProcessStateColumn { get { return this.columnlngenmProcessState; } }
            public global::System.Data.DataColumn strEntityNameColumn { get { return this.columnstrEntityName; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempWPKUpdateRow this[int index] { get { return ((tblTempWPKUpdateRow)(this.Rows[index])); } }

            public void AddtblTempWPKUpdateRow(tblTempWPKUpdateRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempWPKUpdateDataTable cln = ((tblTempWPKUpdateDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempWPKUpdateDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempWPKUpdate = base.Columns["lngPKTempWPKUpdate"];
                this.columnlngLocalPrimaryKey = base.Columns["lngLocalPrimaryKey"];
                this.columnlngWebPrimaryKey = base.Columns["lngWebPrimaryKey"];
                this.columnlngenmProcessState = base.Columns["lngenmProcessState"];
                this.columnstrEntityName = base.Columns["strEntityName"];
            }

            private void InitClass() {
                this.columnlngPKTempWPKUpdate = new global::System.Data.DataColumn("lngPKTempWPKUpdate", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempWPKUpdate);
                this.columnlngLocalPrimaryKey = new global::System.Data.DataColumn("lngLocalPrimaryKey", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLocalPrimaryKey);
                this.columnlngWebPrimaryKey = new global::System.Data.DataColumn("lngWebPrimaryKey", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWebPrimaryKey);
                this.columnlngenmProcessState = new global::System.Data.DataColumn("lngenmProcessState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmProcessState);
                this.columnstrEntityName = new global::System.Data.DataColumn("strEntityName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEntityName);
            }

            public tblTempWPKUpdateRow NewtblTempWPKUpdateRow() { return ((tblTempWPKUpdateRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempWPKUpdateRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempWPKUpdateRow); }
        }

        public partial class tblTempWPKUpdateRow : global::System.Data.DataRow {
            private tblTempWPKUpdateDataTable tabletblTempWPKUpdate;

            internal tblTempWPKUpdateRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempWPKUpdate = ((tblTempWPKUpdateDataTable)(this.Table)); }

            public int lngPKTempWPKUpdate {
                get {
                    try { return ((int)(this[this.tabletblTempWPKUpdate.lngPKTempWPKUpdateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempWPKUpdate' in table 'tblTempWPKUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempWPKUpdate.lngPKTempWPKUpdateColumn] = value; }
            }

            public int lngLocalPrimaryKey {
                get {
                    try { return ((int)(this[this.tabletblTempWPKUpdate.lngLocalPrimaryKeyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLocalPrimaryKey' in table 'tblTempWPKUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempWPKUpdate.lngLocalPrimaryKeyColumn] = value; }
            }

            public int lngWebPrimaryKey {
                get {
                    try { return ((int)(this[this.tabletblTempWPKUpdate.lngWebPrimaryKeyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWebPrimaryKey' in table 'tblTempWPKUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempWPKUpdate.lngWebPrimaryKeyColumn] = value; }
            }

            public int lngenmProcessState {
                get {
                    try { return ((int)(this[this.tabletblTempWPKUpdate.lngenmProcessStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmProcessState' in table 'tblTempWPKUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempWPKUpdate.lngenmProcessStateColumn] = value; }
            }

            public string strEntityName {
                get {
                    try { return ((string)(this[this.tabletblTempWPKUpdate.strEntityNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEntityName' in table 'tblTempWPKUpdate' is DBNull.", e); }
                }
                set { this[this.tabletblTempWPKUpdate.strEntityNameColumn] = value; }
            }
        }
    }
}
