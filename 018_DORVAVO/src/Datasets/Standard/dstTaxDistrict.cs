// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTaxDistrict : global::System.Data.DataSet {
        private tblTaxDistrictDataTable tabletblTaxDistrict;

        public dstTaxDistrict() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTaxDistrictDataTable tblTaxDistrict { get { return this.tabletblTaxDistrict; } }

        public override global::System.Data.DataSet Clone() {
            dstTaxDistrict cln = ((dstTaxDistrict)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTaxDistrict = ((tblTaxDistrictDataTable)(base.Tables["tblTaxDistrict"]));
            if ((this.tabletblTaxDistrict != null)) {
                this.tabletblTaxDistrict.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTaxDistrict";
            this.tabletblTaxDistrict = new tblTaxDistrictDataTable();
            base.Tables.Add(this.tabletblTaxDistrict);
        }

        public partial class tblTaxDistrictDataTable : global::System.Data.TypedTableBase<tblTaxDistrictRow> {
            private global::System.Data.DataColumn columnstrTaxDistrict;
            private global::System.Data.DataColumn columnlngPKTaxDistrict;
            private global::System.Data.DataColumn columnstrDescription;

            public tblTaxDistrictDataTable() {
                this.TableName = "tblTaxDistrict";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strTaxDistrictColumn { get { return this.columnstrTaxDistrict; } }
            public global::System.Data.DataColumn lngPKTaxDistrictColumn { get { return this.columnlngPKTaxDistrict; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTaxDistrictRow this[int index] { get { return ((tblTaxDistrictRow)(this.Rows[index])); } }

            public void AddtblTaxDistrictRow(tblTaxDistrictRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTaxDistrictDataTable cln = ((tblTaxDistrictDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTaxDistrictDataTable(); }

            internal void InitVars() {
                this.columnstrTaxDistrict = base.Columns["strTaxDistrict"];
                this.columnlngPKTaxDistrict = base.Columns["lngPKTaxDistrict"];
                this.columnstrDescription = base.Columns["strDescription"];
            }

            private void InitClass() {
                this.columnstrTaxDistrict = new global::System.Data.DataColumn("strTaxDistrict", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxDistrict);
                this.columnlngPKTaxDistrict = new global::System.Data.DataColumn("lngPKTaxDistrict", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTaxDistrict);
                this.columnstrDescription = new global::System.Data.DataColumn("strDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription);
            }

            public tblTaxDistrictRow NewtblTaxDistrictRow() { return ((tblTaxDistrictRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTaxDistrictRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTaxDistrictRow); }
        }

        public partial class tblTaxDistrictRow : global::System.Data.DataRow {
            private tblTaxDistrictDataTable tabletblTaxDistrict;

            internal tblTaxDistrictRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTaxDistrict = ((tblTaxDistrictDataTable)(this.Table)); }

            public string strTaxDistrict {
                get {
                    try { return ((string)(this[this.tabletblTaxDistrict.strTaxDistrictColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxDistrict' in table 'tblTaxDistrict' is DBNull.", e); }
                }
                set { this[this.tabletblTaxDistrict.strTaxDistrictColumn] = value; }
            }

            public int lngPKTaxDistrict {
                get {
                    try { return ((int)(this[this.tabletblTaxDistrict.lngPKTaxDistrictColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTaxDistrict' in table 'tblTaxDistrict' is DBNull.", e); }
                }
                set { this[this.tabletblTaxDistrict.lngPKTaxDistrictColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tabletblTaxDistrict.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'tblTaxDistrict' is DBNull.", e); }
                }
                set { this[this.tabletblTaxDistrict.strDescriptionColumn] = value; }
            }

            public bool IsstrTaxDistrictNull() { return this.IsNull(this.tabletblTaxDistrict.strTaxDistrictColumn); }
        }
    }
}
