// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUTitle : global::System.Data.DataSet {
        private tblLUTitleDataTable tabletblLUTitle;

        public dstLUTitle() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUTitleDataTable tblLUTitle { get { return this.tabletblLUTitle; } }

        public override global::System.Data.DataSet Clone() {
            dstLUTitle cln = ((dstLUTitle)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUTitle = ((tblLUTitleDataTable)(base.Tables["tblLUTitle"]));
            if ((this.tabletblLUTitle != null)) {
                this.tabletblLUTitle.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUTitle";
            this.tabletblLUTitle = new tblLUTitleDataTable();
            base.Tables.Add(this.tabletblLUTitle);
        }

        public partial class tblLUTitleDataTable : global::System.Data.TypedTableBase<tblLUTitleRow> {
            private global::System.Data.DataColumn columnlngPKLUTitle;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrTitle;
            private global::System.Data.DataColumn columnlngGender;

            public tblLUTitleDataTable() {
                this.TableName = "tblLUTitle";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUTitleColumn { get { return this.columnlngPKLUTitle; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strTitleColumn { get { return this.columnstrTitle; } }
            public global::System.Data.DataColumn lngGenderColumn { get { return this.columnlngGender; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUTitleRow this[int index] { get { return ((tblLUTitleRow)(this.Rows[index])); } }

            public void AddtblLUTitleRow(tblLUTitleRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUTitleDataTable cln = ((tblLUTitleDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUTitleDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUTitle = base.Columns["lngPKLUTitle"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrTitle = base.Columns["strTitle"];
                this.columnlngGender = base.Columns["lngGender"];
            }

            private void InitClass() {
                this.columnlngPKLUTitle = new global::System.Data.DataColumn("lngPKLUTitle", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUTitle);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrTitle = new global::System.Data.DataColumn("strTitle", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTitle);
                this.columnlngGender = new global::System.Data.DataColumn("lngGender", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGender);
            }

            public tblLUTitleRow NewtblLUTitleRow() { return ((tblLUTitleRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUTitleRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUTitleRow); }
        }

        public partial class tblLUTitleRow : global::System.Data.DataRow {
            private tblLUTitleDataTable tabletblLUTitle;

            internal tblLUTitleRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUTitle = ((tblLUTitleDataTable)(this.Table)); }

            public int lngPKLUTitle {
                get {
                    try { return ((int)(this[this.tabletblLUTitle.lngPKLUTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUTitle' in table 'tblLUTitle' is DBNull.", e); }
                }
                set { this[this.tabletblLUTitle.lngPKLUTitleColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUTitle.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUTitle' is DBNull.", e); }
                }
                set { this[this.tabletblLUTitle.lngSortOrderColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblLUTitle.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblLUTitle' is DBNull.", e); }
                }
                set { this[this.tabletblLUTitle.blnModifiableColumn] = value; }
            }

            public string strTitle {
                get {
                    try { return ((string)(this[this.tabletblLUTitle.strTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTitle' in table 'tblLUTitle' is DBNull.", e); }
                }
                set { this[this.tabletblLUTitle.strTitleColumn] = value; }
            }

            public int lngGender {
                get {
                    try { return ((int)(this[this.tabletblLUTitle.lngGenderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGender' in table 'tblLUTitle' is DBNull.", e); }
                }
                set { this[this.tabletblLUTitle.lngGenderColumn] = value; }
            }
        }
    }
}
