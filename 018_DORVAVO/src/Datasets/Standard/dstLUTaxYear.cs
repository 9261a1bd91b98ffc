// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUTaxYear : global::System.Data.DataSet {
        private tblLUTaxYearDataTable tabletblLUTaxYear;

        public dstLUTaxYear() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUTaxYearDataTable tblLUTaxYear { get { return this.tabletblLUTaxYear; } }

        public override global::System.Data.DataSet Clone() {
            dstLUTaxYear cln = ((dstLUTaxYear)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUTaxYear = ((tblLUTaxYearDataTable)(base.Tables["tblLUTaxYear"]));
            if ((this.tabletblLUTaxYear != null)) {
                this.tabletblLUTaxYear.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUTaxYear";
            this.tabletblLUTaxYear = new tblLUTaxYearDataTable();
            base.Tables.Add(this.tabletblLUTaxYear);
        }

        public partial class tblLUTaxYearDataTable : global::System.Data.TypedTableBase<tblLUTaxYearRow> {
            private global::System.Data.DataColumn columnlngPKLUTaxYear;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrTaxYear;

            public tblLUTaxYearDataTable() {
                this.TableName = "tblLUTaxYear";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUTaxYearColumn { get { return this.columnlngPKLUTaxYear; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strTaxYearColumn { get { return this.columnstrTaxYear; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUTaxYearRow this[int index] { get { return ((tblLUTaxYearRow)(this.Rows[index])); } }

            public void AddtblLUTaxYearRow(tblLUTaxYearRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUTaxYearDataTable cln = ((tblLUTaxYearDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUTaxYearDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUTaxYear = base.Columns["lngPKLUTaxYear"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrTaxYear = base.Columns["strTaxYear"];
            }

            private void InitClass() {
                this.columnlngPKLUTaxYear = new global::System.Data.DataColumn("lngPKLUTaxYear", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUTaxYear);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrTaxYear = new global::System.Data.DataColumn("strTaxYear", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxYear);
            }

            public tblLUTaxYearRow NewtblLUTaxYearRow() { return ((tblLUTaxYearRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUTaxYearRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUTaxYearRow); }
        }

        public partial class tblLUTaxYearRow : global::System.Data.DataRow {
            private tblLUTaxYearDataTable tabletblLUTaxYear;

            internal tblLUTaxYearRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUTaxYear = ((tblLUTaxYearDataTable)(this.Table)); }

            public int lngPKLUTaxYear {
                get {
                    try { return ((int)(this[this.tabletblLUTaxYear.lngPKLUTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUTaxYear' in table 'tblLUTaxYear' is DBNull.", e); }
                }
                set { this[this.tabletblLUTaxYear.lngPKLUTaxYearColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUTaxYear.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUTaxYear' is DBNull.", e); }
                }
                set { this[this.tabletblLUTaxYear.lngSortOrderColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblLUTaxYear.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblLUTaxYear' is DBNull.", e); }
                }
                set { this[this.tabletblLUTaxYear.blnModifiableColumn] = value; }
            }

            public string strTaxYear {
                get {
                    try { return ((string)(this[this.tabletblLUTaxYear.strTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxYear' in table 'tblLUTaxYear' is DBNull.", e); }
                }
                set { this[this.tabletblLUTaxYear.strTaxYearColumn] = value; }
            }
        }
    }
}
