// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUNICode : global::System.Data.DataSet {
        private tblLUNICodeDataTable tabletblLUNICode;

        public dstLUNICode() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUNICodeDataTable tblLUNICode { get { return this.tabletblLUNICode; } }

        public override global::System.Data.DataSet Clone() {
            dstLUNICode cln = ((dstLUNICode)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUNICode = ((tblLUNICodeDataTable)(base.Tables["tblLUNICode"]));
            if ((this.tabletblLUNICode != null)) {
                this.tabletblLUNICode.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUNICode";
            this.tabletblLUNICode = new tblLUNICodeDataTable();
            base.Tables.Add(this.tabletblLUNICode);
        }

        public partial class tblLUNICodeDataTable : global::System.Data.TypedTableBase<tblLUNICodeRow> {
            private global::System.Data.DataColumn columnlngPKLUNICode;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrNICode;

            public tblLUNICodeDataTable() {
                this.TableName = "tblLUNICode";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUNICodeColumn { get { return this.columnlngPKLUNICode; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strNICodeColumn { get { return this.columnstrNICode; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUNICodeRow this[int index] { get { return ((tblLUNICodeRow)(this.Rows[index])); } }

            public void AddtblLUNICodeRow(tblLUNICodeRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUNICodeDataTable cln = ((tblLUNICodeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUNICodeDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUNICode = base.Columns["lngPKLUNICode"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrNICode = base.Columns["strNICode"];
            }

            private void InitClass() {
                this.columnlngPKLUNICode = new global::System.Data.DataColumn("lngPKLUNICode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUNICode);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrNICode = new global::System.Data.DataColumn("strNICode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNICode);
            }

            public tblLUNICodeRow NewtblLUNICodeRow() { return ((tblLUNICodeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUNICodeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUNICodeRow); }
        }

        public partial class tblLUNICodeRow : global::System.Data.DataRow {
            private tblLUNICodeDataTable tabletblLUNICode;

            internal tblLUNICodeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUNICode = ((tblLUNICodeDataTable)(this.Table)); }

            public int lngPKLUNICode {
                get {
                    try { return ((int)(this[this.tabletblLUNICode.lngPKLUNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUNICode' in table 'tblLUNICode' is DBNull.", e); }
                }
                set { this[this.tabletblLUNICode.lngPKLUNICodeColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUNICode.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUNICode' is DBNull.", e); }
                }
                set { this[this.tabletblLUNICode.lngSortOrderColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblLUNICode.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblLUNICode' is DBNull.", e); }
                }
                set { this[this.tabletblLUNICode.blnModifiableColumn] = value; }
            }

            public string strNICode {
                get {
                    try { return ((string)(this[this.tabletblLUNICode.strNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNICode' in table 'tblLUNICode' is DBNull.", e); }
                }
                set { this[this.tabletblLUNICode.strNICodeColumn] = value; }
            }
        }
    }
}
