// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUVPDBName : global::System.Data.DataSet {
        private tblLUVPDBNameDataTable tabletblLUVPDBName;

        public dstLUVPDBName() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUVPDBNameDataTable tblLUVPDBName { get { return this.tabletblLUVPDBName; } }

        public override global::System.Data.DataSet Clone() {
            dstLUVPDBName cln = ((dstLUVPDBName)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUVPDBName = ((tblLUVPDBNameDataTable)(base.Tables["tblLUVPDBName"]));
            if ((this.tabletblLUVPDBName != null)) {
                this.tabletblLUVPDBName.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUVPDBName";
            this.tabletblLUVPDBName = new tblLUVPDBNameDataTable();
            base.Tables.Add(this.tabletblLUVPDBName);
        }

        public partial class tblLUVPDBNameDataTable : global::System.Data.TypedTableBase<tblLUVPDBNameRow> {
            private global::System.Data.DataColumn columnlngPKLUVPDBName;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrVPDBName;

            public tblLUVPDBNameDataTable() {
                this.TableName = "tblLUVPDBName";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUVPDBNameColumn { get { return this.columnlngPKLUVPDBName; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strVPDBNameColumn { get { return this.columnstrVPDBName; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUVPDBNameRow this[int index] { get { return ((tblLUVPDBNameRow)(this.Rows[index])); } }

            public void AddtblLUVPDBNameRow(tblLUVPDBNameRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUVPDBNameDataTable cln = ((tblLUVPDBNameDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUVPDBNameDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUVPDBName = base.Columns["lngPKLUVPDBName"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrVPDBName = base.Columns["strVPDBName"];
            }

            private void InitClass() {
                this.columnlngPKLUVPDBName = new global::System.Data.DataColumn("lngPKLUVPDBName", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUVPDBName);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrVPDBName = new global::System.Data.DataColumn("strVPDBName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVPDBName);
            }

            public tblLUVPDBNameRow NewtblLUVPDBNameRow() { return ((tblLUVPDBNameRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUVPDBNameRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUVPDBNameRow); }
        }

        public partial class tblLUVPDBNameRow : global::System.Data.DataRow {
            private tblLUVPDBNameDataTable tabletblLUVPDBName;

            internal tblLUVPDBNameRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUVPDBName = ((tblLUVPDBNameDataTable)(this.Table)); }

            public int lngPKLUVPDBName {
                get {
                    try { return ((int)(this[this.tabletblLUVPDBName.lngPKLUVPDBNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUVPDBName' in table 'tblLUVPDBName' is DBNull.", e); }
                }
                set { this[this.tabletblLUVPDBName.lngPKLUVPDBNameColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUVPDBName.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUVPDBName' is DBNull.", e); }
                }
                set { this[this.tabletblLUVPDBName.lngSortOrderColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblLUVPDBName.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblLUVPDBName' is DBNull.", e); }
                }
                set { this[this.tabletblLUVPDBName.blnModifiableColumn] = value; }
            }

            public string strVPDBName {
                get {
                    try { return ((string)(this[this.tabletblLUVPDBName.strVPDBNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVPDBName' in table 'tblLUVPDBName' is DBNull.", e); }
                }
                set { this[this.tabletblLUVPDBName.strVPDBNameColumn] = value; }
            }
        }
    }
}
