// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstNextInvoiceNumber : global::System.Data.DataSet {
        private tblNextInvoiceNumberDataTable tabletblNextInvoiceNumber;

        public dstNextInvoiceNumber() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblNextInvoiceNumberDataTable tblNextInvoiceNumber { get { return this.tabletblNextInvoiceNumber; } }

        public override global::System.Data.DataSet Clone() {
            dstNextInvoiceNumber cln = ((dstNextInvoiceNumber)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblNextInvoiceNumber = ((tblNextInvoiceNumberDataTable)(base.Tables["tblNextInvoiceNumber"]));
            if ((this.tabletblNextInvoiceNumber != null)) {
                this.tabletblNextInvoiceNumber.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstNextInvoiceNumber";
            this.tabletblNextInvoiceNumber = new tblNextInvoiceNumberDataTable();
            base.Tables.Add(this.tabletblNextInvoiceNumber);
        }

        public partial class tblNextInvoiceNumberDataTable : global::System.Data.TypedTableBase<tblNextInvoiceNumberRow> {
            private global::System.Data.DataColumn columnlngPKNextInvoiceNumber;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngNextInvoiceNumber;

            public tblNextInvoiceNumberDataTable() {
                this.TableName = "tblNextInvoiceNumber";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKNextInvoiceNumberColumn { get { return this.columnlngPKNextInvoiceNumber; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngNextInvoiceNumberColumn { get { return this.columnlngNextInvoiceNumber; } }

            public int Count { get { return this.Rows.Count; } }

            public tblNextInvoiceNumberRow this[int index] { get { return ((tblNextInvoiceNumberRow)(this.Rows[index])); } }

            public void AddtblNextInvoiceNumberRow(tblNextInvoiceNumberRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblNextInvoiceNumberDataTable cln = ((tblNextInvoiceNumberDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblNextInvoiceNumberDataTable(); }

            internal void InitVars() {
                this.columnlngPKNextInvoiceNumber = base.Columns["lngPKNextInvoiceNumber"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngNextInvoiceNumber = base.Columns["lngNextInvoiceNumber"];
            }

            private void InitClass() {
                this.columnlngPKNextInvoiceNumber = new global::System.Data.DataColumn("lngPKNextInvoiceNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKNextInvoiceNumber);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngNextInvoiceNumber = new global::System.Data.DataColumn("lngNextInvoiceNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNextInvoiceNumber);
            }

            public tblNextInvoiceNumberRow NewtblNextInvoiceNumberRow() { return ((tblNextInvoiceNumberRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblNextInvoiceNumberRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblNextInvoiceNumberRow); }
        }

        public partial class tblNextInvoiceNumberRow : global::System.Data.DataRow {
            private tblNextInvoiceNumberDataTable tabletblNextInvoiceNumber;

            internal tblNextInvoiceNumberRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblNextInvoiceNumber = ((tblNextInvoiceNumberDataTable)(this.Table)); }

            public int lngPKNextInvoiceNumber {
                get {
                    try { return ((int)(this[this.tabletblNextInvoiceNumber.lngPKNextInvoiceNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKNextInvoiceNumber' in table 'tblNextInvoiceNumber' is DBNull.", e); }
                }
                set { this[this.tabletblNextInvoiceNumber.lngPKNextInvoiceNumberColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblNextInvoiceNumber.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblNextInvoiceNumber' is DBNull.", e); }
                }
                set { this[this.tabletblNextInvoiceNumber.lngFKCompanyColumn] = value; }
            }

            public int lngNextInvoiceNumber {
                get {
                    try { return ((int)(this[this.tabletblNextInvoiceNumber.lngNextInvoiceNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNextInvoiceNumber' in table 'tblNextInvoiceNumber' is DBNull.", e); }
                }
                set { this[this.tabletblNextInvoiceNumber.lngNextInvoiceNumberColumn] = value; }
            }
        }
    }
}
