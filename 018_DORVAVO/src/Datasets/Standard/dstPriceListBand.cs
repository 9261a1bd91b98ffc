// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPriceListBand : global::System.Data.DataSet {
        private tblPriceListBandDataTable tabletblPriceListBand;

        public dstPriceListBand() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPriceListBandDataTable tblPriceListBand { get { return this.tabletblPriceListBand; } }

        public override global::System.Data.DataSet Clone() {
            dstPriceListBand cln = ((dstPriceListBand)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPriceListBand = ((tblPriceListBandDataTable)(base.Tables["tblPriceListBand"]));
            if ((this.tabletblPriceListBand != null)) {
                this.tabletblPriceListBand.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPriceListBand";
            this.tabletblPriceListBand = new tblPriceListBandDataTable();
            base.Tables.Add(this.tabletblPriceListBand);
        }

        public partial class tblPriceListBandDataTable : global::System.Data.TypedTableBase<tblPriceListBandRow> {
            private global::System.Data.DataColumn columnlngPKPriceListBand;
            private global::System.Data.DataColumn columnlngFKPriceList;
            private global::System.Data.DataColumn columnlngFrom;
            private global::System.Data.DataColumn columnlngTo;
            private global::System.Data.DataColumn columnblnUnlimited;
            private global::System.Data.DataColumn columnstrBandName;
            private global::System.Data.DataColumn columndblValue;

            public tblPriceListBandDataTable() {
                this.TableName = "tblPriceListBand";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPriceListBandColumn { get { return this.columnlngPKPriceListBand; } }
            public global::System.Data.DataColumn lngFKPriceListColumn { get { return this.columnlngFKPriceList; } }
            public global::System.Data.DataColumn lngFromColumn { get { return this.columnlngFrom; } }
            public global::System.Data.DataColumn lngToColumn { get { return this.columnlngTo; } }
            public global::System.Data.DataColumn blnUnlimitedColumn { get { return this.columnblnUnlimited; } }
            public global::System.Data.DataColumn strBandNameColumn { get { return this.columnstrBandName; } }
            public global::System.Data.DataColumn dblValueColumn { get { return this.columndblValue; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPriceListBandRow this[int index] { get { return ((tblPriceListBandRow)(this.Rows[index])); } }

            public void AddtblPriceListBandRow(tblPriceListBandRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPriceListBandDataTable cln = ((tblPriceListBandDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPriceListBandDataTable(); }

            internal void InitVars() {
                this.columnlngPKPriceListBand = base.Columns["lngPKPriceListBand"];
                this.columnlngFKPriceList = base.Columns["lngFKPriceList"];
                this.columnlngFrom = base.Columns["lngFrom"];
                this.columnlngTo = base.Columns["lngTo"];
                this.columnblnUnlimited = base.Columns["blnUnlimited"];
                this.columnstrBandName = base.Columns["strBandName"];
                this.columndblValue = base.Columns["dblValue"];
            }

            private void InitClass() {
                this.columnlngPKPriceListBand = new global::System.Data.DataColumn("lngPKPriceListBand", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPriceListBand);
                this.columnlngFKPriceList = new global::System.Data.DataColumn("lngFKPriceList", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPriceList);
                this.columnlngFrom = new global::System.Data.DataColumn("lngFrom", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFrom);
                this.columnlngTo = new global::System.Data.DataColumn("lngTo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTo);
                this.columnblnUnlimited = new global::System.Data.DataColumn("blnUnlimited", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnUnlimited);
                this.columnstrBandName = new global::System.Data.DataColumn("strBandName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBandName);
                this.columndblValue = new global::System.Data.DataColumn("dblValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblValue);
            }

            public tblPriceListBandRow NewtblPriceListBandRow() { return ((tblPriceListBandRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPriceListBandRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPriceListBandRow); }
        }

        public partial class tblPriceListBandRow : global::System.Data.DataRow {
            private tblPriceListBandDataTable tabletblPriceListBand;

            internal tblPriceListBandRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPriceListBand = ((tblPriceListBandDataTable)(this.Table)); }

            public int lngPKPriceListBand {
                get {
                    try { return ((int)(this[this.tabletblPriceListBand.lngPKPriceListBandColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPriceListBand' in table 'tblPriceListBand' is DBNull.", e); }
                }
                set { this[this.tabletblPriceListBand.lngPKPriceListBandColumn] = value; }
            }

            public int lngFKPriceList {
                get {
                    try { return ((int)(this[this.tabletblPriceListBand.lngFKPriceListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPriceList' in table 'tblPriceListBand' is DBNull.", e); }
                }
                set { this[this.tabletblPriceListBand.lngFKPriceListColumn] = value; }
            }

            public int lngFrom {
                get {
                    try { return ((int)(this[this.tabletblPriceListBand.lngFromColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFrom' in table 'tblPriceListBand' is DBNull.", e); }
                }
                set { this[this.tabletblPriceListBand.lngFromColumn] = value; }
            }

            public int lngTo {
                get {
                    try { return ((int)(this[this.tabletblPriceListBand.lngToColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTo' in table 'tblPriceListBand' is DBNull.", e); }
                }
                set { this[this.tabletblPriceListBand.lngToColumn] = value; }
            }

            public bool blnUnlimited {
                get {
                    try { return ((bool)(this[this.tabletblPriceListBand.blnUnlimitedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUnlimited' in table 'tblPriceListBand' is DBNull.", e); }
                }
                set { this[this.tabletblPriceListBand.blnUnlimitedColumn] = value; }
            }

            public string strBandName {
                get {
                    try { return ((string)(this[this.tabletblPriceListBand.strBandNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBandName' in table 'tblPriceListBand' is DBNull.", e); }
                }
                set { this[this.tabletblPriceListBand.strBandNameColumn] = value; }
            }

            public double dblValue {
                get {
                    try { return ((double)(this[this.tabletblPriceListBand.dblValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblValue' in table 'tblPriceListBand' is DBNull.", e); }
                }
                set { this[this.tabletblPriceListBand.dblValueColumn] = value; }
            }
        }
    }
}
