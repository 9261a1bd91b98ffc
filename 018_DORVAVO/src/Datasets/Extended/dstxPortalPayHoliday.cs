// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPayHoliday : global::System.Data.DataSet {
        private vwPortalPayHolidayDataTable tablevwPortalPayHoliday;

        public dstxPortalPayHoliday() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPayHolidayDataTable vwPortalPayHoliday { get { return this.tablevwPortalPayHoliday; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPayHoliday cln = ((dstxPortalPayHoliday)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPayHoliday = ((vwPortalPayHolidayDataTable)(base.Tables["vwPortalPayHoliday"]));
            if ((this.tablevwPortalPayHoliday != null)) {
                this.tablevwPortalPayHoliday.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPayHoliday";
            this.tablevwPortalPayHoliday = new vwPortalPayHolidayDataTable();
            base.Tables.Add(this.tablevwPortalPayHoliday);
        }

        public partial class vwPortalPayHolidayDataTable : global::System.Data.TypedTableBase<vwPortalPayHolidayRow> {
            private global::System.Data.DataColumn columnlngPKPayHoliday;

            public vwPortalPayHolidayDataTable() {
                this.TableName = "vwPortalPayHoliday";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayHolidayColumn { get { return this.columnlngPKPayHoliday; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalPayHolidayRow this[int index] { get { return ((vwPortalPayHolidayRow)(this.Rows[index])); } }

            public void AddvwPortalPayHolidayRow(vwPortalPayHolidayRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPayHolidayDataTable cln = ((vwPortalPayHolidayDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPayHolidayDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayHoliday = base.Columns["lngPKPayHoliday"];
            }

            private void InitClass() {
                this.columnlngPKPayHoliday = new global::System.Data.DataColumn("lngPKPayHoliday", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayHoliday);
            }

            public vwPortalPayHolidayRow NewvwPortalPayHolidayRow() { return ((vwPortalPayHolidayRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPayHolidayRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPayHolidayRow); }
        }

        public partial class vwPortalPayHolidayRow : global::System.Data.DataRow {
            private vwPortalPayHolidayDataTable tablevwPortalPayHoliday;

            internal vwPortalPayHolidayRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPayHoliday = ((vwPortalPayHolidayDataTable)(this.Table)); }

            public int lngPKPayHoliday {
                get {
                    try { return ((int)(this[this.tablevwPortalPayHoliday.lngPKPayHolidayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayHoliday' in table 'vwPortalPayHoliday' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayHoliday.lngPKPayHolidayColumn] = value; }
            }
        }
    }
}
