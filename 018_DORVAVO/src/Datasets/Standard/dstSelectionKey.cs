// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstSelectionKey : global::System.Data.DataSet {
        private tblSelectionKeyDataTable tabletblSelectionKey;

        public dstSelectionKey() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblSelectionKeyDataTable tblSelectionKey { get { return this.tabletblSelectionKey; } }

        public override global::System.Data.DataSet Clone() {
            dstSelectionKey cln = ((dstSelectionKey)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblSelectionKey = ((tblSelectionKeyDataTable)(base.Tables["tblSelectionKey"]));
            if ((this.tabletblSelectionKey != null)) {
                this.tabletblSelectionKey.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstSelectionKey";
            this.tabletblSelectionKey = new tblSelectionKeyDataTable();
            base.Tables.Add(this.tabletblSelectionKey);
        }

        public partial class tblSelectionKeyDataTable : global::System.Data.TypedTableBase<tblSelectionKeyRow> {
            private global::System.Data.DataColumn columnlngPKSelectionKey;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnlngID;
            private global::System.Data.DataColumn columnlngenmOperation;

            public tblSelectionKeyDataTable() {
                this.TableName = "tblSelectionKey";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKSelectionKeyColumn { get { return this.columnlngPKSelectionKey; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn lngIDColumn { get { return this.columnlngID; } }
            public global::System.Data.DataColumn lngenmOperationColumn { get { return this.columnlngenmOperation; } }

            public int Count { get { return this.Rows.Count; } }

            public tblSelectionKeyRow this[int index] { get { return ((tblSelectionKeyRow)(this.Rows[index])); } }

            public void AddtblSelectionKeyRow(tblSelectionKeyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblSelectionKeyDataTable cln = ((tblSelectionKeyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblSelectionKeyDataTable(); }

            internal void InitVars() {
                this.columnlngPKSelectionKey = base.Columns["lngPKSelectionKey"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnlngID = base.Columns["lngID"];
                this.columnlngenmOperation = base.Columns["lngenmOperation"];
            }

            private void InitClass() {
                this.columnlngPKSelectionKey = new global::System.Data.DataColumn("lngPKSelectionKey", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKSelectionKey);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnlngID = new global::System.Data.DataColumn("lngID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngID);
                this.columnlngenmOperation = new global::System.Data.DataColumn("lngenmOperation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmOperation);
            }

            public tblSelectionKeyRow NewtblSelectionKeyRow() { return ((tblSelectionKeyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblSelectionKeyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblSelectionKeyRow); }
        }

        public partial class tblSelectionKeyRow : global::System.Data.DataRow {
            private tblSelectionKeyDataTable tabletblSelectionKey;

            internal tblSelectionKeyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblSelectionKey = ((tblSelectionKeyDataTable)(this.Table)); }

            public int lngPKSelectionKey {
                get {
                    try { return ((int)(this[this.tabletblSelectionKey.lngPKSelectionKeyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKSelectionKey' in table 'tblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tabletblSelectionKey.lngPKSelectionKeyColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblSelectionKey.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tabletblSelectionKey.lngFKUserColumn] = value; }
            }

            public int lngID {
                get {
                    try { return ((int)(this[this.tabletblSelectionKey.lngIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngID' in table 'tblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tabletblSelectionKey.lngIDColumn] = value; }
            }

            public int lngenmOperation {
                get {
                    try { return ((int)(this[this.tabletblSelectionKey.lngenmOperationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmOperation' in table 'tblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tabletblSelectionKey.lngenmOperationColumn] = value; }
            }
        }
    }
}
