// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPriceList : global::System.Data.DataSet {
        private tblPriceListDataTable tabletblPriceList;

        public dstPriceList() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPriceListDataTable tblPriceList { get { return this.tabletblPriceList; } }

        public override global::System.Data.DataSet Clone() {
            dstPriceList cln = ((dstPriceList)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPriceList = ((tblPriceListDataTable)(base.Tables["tblPriceList"]));
            if ((this.tabletblPriceList != null)) {
                this.tabletblPriceList.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPriceList";
            this.tabletblPriceList = new tblPriceListDataTable();
            base.Tables.Add(this.tabletblPriceList);
        }

        public partial class tblPriceListDataTable : global::System.Data.TypedTableBase<tblPriceListRow> {
            private global::System.Data.DataColumn columnlngPKPriceList;
            private global::System.Data.DataColumn columnstrPriceList;
            private global::System.Data.DataColumn columnblnSystemPriceList;

            public tblPriceListDataTable() {
                this.TableName = "tblPriceList";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPriceListColumn { get { return this.columnlngPKPriceList; } }
            public global::System.Data.DataColumn strPriceListColumn { get { return this.columnstrPriceList; } }
            public global::System.Data.DataColumn blnSystemPriceListColumn { get { return this.columnblnSystemPriceList; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPriceListRow this[int index] { get { return ((tblPriceListRow)(this.Rows[index])); } }

            public void AddtblPriceListRow(tblPriceListRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPriceListDataTable cln = ((tblPriceListDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPriceListDataTable(); }

            internal void InitVars() {
                this.columnlngPKPriceList = base.Columns["lngPKPriceList"];
                this.columnstrPriceList = base.Columns["strPriceList"];
                this.columnblnSystemPriceList = base.Columns["blnSystemPriceList"];
            }

            private void InitClass() {
                this.columnlngPKPriceList = new global::System.Data.DataColumn("lngPKPriceList", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPriceList);
                this.columnstrPriceList = new global::System.Data.DataColumn("strPriceList", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPriceList);
                this.columnblnSystemPriceList = new global::System.Data.DataColumn("blnSystemPriceList", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSystemPriceList);
            }

            public tblPriceListRow NewtblPriceListRow() { return ((tblPriceListRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPriceListRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPriceListRow); }
        }

        public partial class tblPriceListRow : global::System.Data.DataRow {
            private tblPriceListDataTable tabletblPriceList;

            internal tblPriceListRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPriceList = ((tblPriceListDataTable)(this.Table)); }

            public int lngPKPriceList {
                get {
                    try { return ((int)(this[this.tabletblPriceList.lngPKPriceListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPriceList' in table 'tblPriceList' is DBNull.", e); }
                }
                set { this[this.tabletblPriceList.lngPKPriceListColumn] = value; }
            }

            public string strPriceList {
                get {
                    try { return ((string)(this[this.tabletblPriceList.strPriceListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPriceList' in table 'tblPriceList' is DBNull.", e); }
                }
                set { this[this.tabletblPriceList.strPriceListColumn] = value; }
            }

            public bool blnSystemPriceList {
                get {
                    try { return ((bool)(this[this.tabletblPriceList.blnSystemPriceListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSystemPriceList' in table 'tblPriceList' is DBNull.", e); }
                }
                set { this[this.tabletblPriceList.blnSystemPriceListColumn] = value; }
            }
        }
    }
}
