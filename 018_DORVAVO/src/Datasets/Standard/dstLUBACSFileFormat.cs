// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUBACSFileFormat : global::System.Data.DataSet {
        private tblLUBACSFileFormatDataTable tabletblLUBACSFileFormat;

        public dstLUBACSFileFormat() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUBACSFileFormatDataTable tblLUBACSFileFormat { get { return this.tabletblLUBACSFileFormat; } }

        public override global::System.Data.DataSet Clone() {
            dstLUBACSFileFormat cln = ((dstLUBACSFileFormat)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUBACSFileFormat = ((tblLUBACSFileFormatDataTable)(base.Tables["tblLUBACSFileFormat"]));
            if ((this.tabletblLUBACSFileFormat != null)) {
                this.tabletblLUBACSFileFormat.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUBACSFileFormat";
            this.tabletblLUBACSFileFormat = new tblLUBACSFileFormatDataTable();
            base.Tables.Add(this.tabletblLUBACSFileFormat);
        }

        public partial class tblLUBACSFileFormatDataTable : global::System.Data.TypedTableBase<tblLUBACSFileFormatRow> {
            private global::System.Data.DataColumn columnlngPKLUBACSFileFormat;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrBACSFileFormat;

            public tblLUBACSFileFormatDataTable() {
                this.TableName = "tblLUBACSFileFormat";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUBACSFileFormatColumn { get { return this.columnlngPKLUBACSFileFormat; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strBACSFileFormatColumn { get { return this.columnstrBACSFileFormat; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUBACSFileFormatRow this[int index] { get { return ((tblLUBACSFileFormatRow)(this.Rows[index])); } }

            public void AddtblLUBACSFileFormatRow(tblLUBACSFileFormatRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUBACSFileFormatDataTable cln = ((tblLUBACSFileFormatDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUBACSFileFormatDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUBACSFileFormat = base.Columns["lngPKLUBACSFileFormat"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrBACSFileFormat = base.Columns["strBACSFileFormat"];
            }

            private void InitClass() {
                this.columnlngPKLUBACSFileFormat = new global::System.Data.DataColumn("lngPKLUBACSFileFormat", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUBACSFileFormat);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrBACSFileFormat = new global::System.Data.DataColumn("strBACSFileFormat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBACSFileFormat);
            }

            public tblLUBACSFileFormatRow NewtblLUBACSFileFormatRow() { return ((tblLUBACSFileFormatRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUBACSFileFormatRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUBACSFileFormatRow); }
        }

        public partial class tblLUBACSFileFormatRow : global::System.Data.DataRow {
            private tblLUBACSFileFormatDataTable tabletblLUBACSFileFormat;

            internal tblLUBACSFileFormatRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUBACSFileFormat = ((tblLUBACSFileFormatDataTable)(this.Table)); }

            public int lngPKLUBACSFileFormat {
                get {
                    try { return ((int)(this[this.tabletblLUBACSFileFormat.lngPKLUBACSFileFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUBACSFileFormat' in table 'tblLUBACSFileFormat' is DBNull.", e); }
                }
                set { this[this.tabletblLUBACSFileFormat.lngPKLUBACSFileFormatColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUBACSFileFormat.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUBACSFileFormat' is DBNull.", e); }
                }
                set { this[this.tabletblLUBACSFileFormat.lngSortOrderColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblLUBACSFileFormat.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblLUBACSFileFormat' is DBNull.", e); }
                }
                set { this[this.tabletblLUBACSFileFormat.blnModifiableColumn] = value; }
            }

            public string strBACSFileFormat {
                get {
                    try { return ((string)(this[this.tabletblLUBACSFileFormat.strBACSFileFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBACSFileFormat' in table 'tblLUBACSFileFormat' is DBNull.", e); }
                }
                set { this[this.tabletblLUBACSFileFormat.strBACSFileFormatColumn] = value; }
            }
        }
    }
}
