// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalEOYTotal : global::System.Data.DataSet {
        private vwPortalEOYTotalDataTable tablevwPortalEOYTotal;

        public dstxPortalEOYTotal() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalEOYTotalDataTable vwPortalEOYTotal { get { return this.tablevwPortalEOYTotal; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalEOYTotal cln = ((dstxPortalEOYTotal)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalEOYTotal = ((vwPortalEOYTotalDataTable)(base.Tables["vwPortalEOYTotal"]));
            if ((this.tablevwPortalEOYTotal != null)) {
                this.tablevwPortalEOYTotal.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalEOYTotal";
            this.tablevwPortalEOYTotal = new vwPortalEOYTotalDataTable();
            base.Tables.Add(this.tablevwPortalEOYTotal);
        }

        public partial class vwPortalEOYTotalDataTable : global::System.Data.TypedTableBase<vwPortalEOYTotalRow> {
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngPKEOYTotal;

            public vwPortalEOYTotalDataTable() {
                this.TableName = "vwPortalEOYTotal";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngPKEOYTotalColumn { get { return this.columnlngPKEOYTotal; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalEOYTotalRow this[int index] { get { return ((vwPortalEOYTotalRow)(this.Rows[index])); } }

            public void AddvwPortalEOYTotalRow(vwPortalEOYTotalRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalEOYTotalDataTable cln = ((vwPortalEOYTotalDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalEOYTotalDataTable(); }

            internal void InitVars() {
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngPKEOYTotal = base.Columns["lngPKEOYTotal"];
            }

            private void InitClass() {
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngPKEOYTotal = new global::System.Data.DataColumn("lngPKEOYTotal", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEOYTotal);
            }

            public vwPortalEOYTotalRow NewvwPortalEOYTotalRow() { return ((vwPortalEOYTotalRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalEOYTotalRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalEOYTotalRow); }
        }

        public partial class vwPortalEOYTotalRow : global::System.Data.DataRow {
            private vwPortalEOYTotalDataTable tablevwPortalEOYTotal;

            internal vwPortalEOYTotalRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalEOYTotal = ((vwPortalEOYTotalDataTable)(this.Table)); }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tablevwPortalEOYTotal.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'vwPortalEOYTotal' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEOYTotal.lngFKCompanyColumn] = value; }
            }

            public int lngPKEOYTotal {
                get {
                    try { return ((int)(this[this.tablevwPortalEOYTotal.lngPKEOYTotalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEOYTotal' in table 'vwPortalEOYTotal' is DBNull.", e); }
                }
                set { this[this.tablevwPortalEOYTotal.lngPKEOYTotalColumn] = value; }
            }
        }
    }
}
