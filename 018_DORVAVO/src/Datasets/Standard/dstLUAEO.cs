// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUAEO : global::System.Data.DataSet {
        private tblLUAEODataTable tabletblLUAEO;

        public dstLUAEO() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUAEODataTable tblLUAEO { get { return this.tabletblLUAEO; } }

        public override global::System.Data.DataSet Clone() {
            dstLUAEO cln = ((dstLUAEO)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUAEO = ((tblLUAEODataTable)(base.Tables["tblLUAEO"]));
            if ((this.tabletblLUAEO != null)) {
                this.tabletblLUAEO.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUAEO";
            this.tabletblLUAEO = new tblLUAEODataTable();
            base.Tables.Add(this.tabletblLUAEO);
        }

        public partial class tblLUAEODataTable : global::System.Data.TypedTableBase<tblLUAEORow> {
            private global::System.Data.DataColumn columnlngPKLUAEO;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnlngFKLUAEOIssuingBody;
            private global::System.Data.DataColumn columnstrDescription;
            private global::System.Data.DataColumn columnblnCFDeficit;
            private global::System.Data.DataColumn columnlngenmAEO;

            public tblLUAEODataTable() {
                this.TableName = "tblLUAEO";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUAEOColumn { get { return this.columnlngPKLUAEO; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn lngFKLUAEOIssuingBodyColumn { get { return this.columnlngFKLUAEOIssuingBody; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }
            public global::System.Data.DataColumn blnCFDeficitColumn { get { return this.columnblnCFDeficit; } }
            public global::System.Data.DataColumn lngenmAEOColumn { get { return this.columnlngenmAEO; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUAEORow this[int index] { get { return ((tblLUAEORow)(this.Rows[index])); } }

            public void AddtblLUAEORow(tblLUAEORow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUAEODataTable cln = ((tblLUAEODataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUAEODataTable(); }

            internal void InitVars() {
                this.columnlngPKLUAEO = base.Columns["lngPKLUAEO"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnlngFKLUAEOIssuingBody = base.Columns["lngFKLUAEOIssuingBody"];
                this.columnstrDescription = base.Columns["strDescription"];
                this.columnblnCFDeficit = base.Columns["blnCFDeficit"];
                this.columnlngenmAEO = base.Columns["lngenmAEO"];
            }

            private void InitClass() {
                this.columnlngPKLUAEO = new global::System.Data.DataColumn("lngPKLUAEO", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUAEO);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnlngFKLUAEOIssuingBody = new global::System.Data.DataColumn("lngFKLUAEOIssuingBody", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUAEOIssuingBody);
                this.columnstrDescription = new global::System.Data.DataColumn("strDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription);
                this.columnblnCFDeficit = new global::System.Data.DataColumn("blnCFDeficit", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCFDeficit);
                this.columnlngenmAEO = new global::System.Data.DataColumn("lngenmAEO", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAEO);
            }

            public tblLUAEORow NewtblLUAEORow() { return ((tblLUAEORow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUAEORow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUAEORow); }
        }

        public partial class tblLUAEORow : global::System.Data.DataRow {
            private tblLUAEODataTable tabletblLUAEO;

            internal tblLUAEORow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUAEO = ((tblLUAEODataTable)(this.Table)); }

            public int lngPKLUAEO {
                get {
                    try { return ((int)(this[this.tabletblLUAEO.lngPKLUAEOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUAEO' in table 'tblLUAEO' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEO.lngPKLUAEOColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUAEO.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUAEO' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEO.lngSortOrderColumn] = value; }
            }

            public int lngFKLUAEOIssuingBody {
                get {
                    try { return ((int)(this[this.tabletblLUAEO.lngFKLUAEOIssuingBodyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUAEOIssuingBody' in table 'tblLUAEO' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEO.lngFKLUAEOIssuingBodyColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tabletblLUAEO.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'tblLUAEO' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEO.strDescriptionColumn] = value; }
            }

            public bool blnCFDeficit {
                get {
                    try { return ((bool)(this[this.tabletblLUAEO.blnCFDeficitColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCFDeficit' in table 'tblLUAEO' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEO.blnCFDeficitColumn] = value; }
            }

            public int lngenmAEO {
                get {
                    try { return ((int)(this[this.tabletblLUAEO.lngenmAEOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAEO' in table 'tblLUAEO' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEO.lngenmAEOColumn] = value; }
            }
        }
    }
}
