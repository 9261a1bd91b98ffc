// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPriceListBandsForDisplayByPriceList : global::System.Data.DataSet {
        private spxSelectPriceListBandsForDisplayByPriceListDataTable tablespxSelectPriceListBandsForDisplayByPriceList;

        public dstxPriceListBandsForDisplayByPriceList() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectPriceListBandsForDisplayByPriceListDataTable spxSelectPriceListBandsForDisplayByPriceList { get { return this.tablespxSelectPriceListBandsForDisplayByPriceList; } }

        public override global::System.Data.DataSet Clone() {
            dstxPriceListBandsForDisplayByPriceList cln = ((dstxPriceListBandsForDisplayByPriceList)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectPriceListBandsForDisplayByPriceList = ((spxSelectPriceListBandsForDisplayByPriceListDataTable)(base.Tables["spxSelectPriceListBandsForDisplayByPriceList"]));
            if ((this.tablespxSelectPriceListBandsForDisplayByPriceList != null)) {
                this.tablespxSelectPriceListBandsForDisplayByPriceList.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPriceListBandsForDisplayByPriceList";
            this.tablespxSelectPriceListBandsForDisplayByPriceList = new spxSelectPriceListBandsForDisplayByPriceListDataTable();
            base.Tables.Add(this.tablespxSelectPriceListBandsForDisplayByPriceList);
        }

        public partial class spxSelectPriceListBandsForDisplayByPriceListDataTable : global::System.Data.TypedTableBase<spxSelectPriceListBandsForDisplayByPriceListRow> {
            private global::System.Data.DataColumn columnlngPKPriceListBand;
            private global::System.Data.DataColumn columnstrBandName;
            private global::System.Data.DataColumn columnlngFrom;
            private global::System.Data.DataColumn columnstrTo;
            private global::System.Data.DataColumn columndblValue;

            public spxSelectPriceListBandsForDisplayByPriceListDataTable() {
                this.TableName = "spxSelectPriceListBandsForDisplayByPriceList";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPriceListBandColumn { get { return this.columnlngPKPriceListBand; } }
            public global::System.Data.DataColumn strBandNameColumn { get { return this.columnstrBandName; } }
            public global::System.Data.DataColumn lngFromColumn { get { return this.columnlngFrom; } }
            public global::System.Data.DataColumn strToColumn { get { return this.columnstrTo; } }
            public global::System.Data.DataColumn dblValueColumn { get { return this.columndblValue; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectPriceListBandsForDisplayByPriceListRow this[int index] { get { return ((spxSelectPriceListBandsForDisplayByPriceListRow)(this.Rows[index])); } }

            public void AddspxSelectPriceListBandsForDisplayByPriceListRow(spxSelectPriceListBandsForDisplayByPriceListRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectPriceListBandsForDisplayByPriceListDataTable cln = ((spxSelectPriceListBandsForDisplayByPriceListDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectPriceListBandsForDisplayByPriceListDataTable(); }

            internal void InitVars() {
                this.columnlngPKPriceListBand = base.Columns["lngPKPriceListBand"];
                this.columnstrBandName = base.Columns["strBandName"];
                this.columnlngFrom = base.Columns["lngFrom"];
                this.columnstrTo = base.Columns["strTo"];
                this.columndblValue = base.Columns["dblValue"];
            }

            private void InitClass() {
                this.columnlngPKPriceListBand = new global::System.Data.DataColumn("lngPKPriceListBand", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPriceListBand);
                this.columnstrBandName = new global::System.Data.DataColumn("strBandName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBandName);
                this.columnlngFrom = new global::System.Data.DataColumn("lngFrom", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFrom);
                this.columnstrTo = new global::System.Data.DataColumn("strTo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTo);
                this.columndblValue = new global::System.Data.DataColumn("dblValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblValue);
            }

            public spxSelectPriceListBandsForDisplayByPriceListRow NewspxSelectPriceListBandsForDisplayByPriceListRow() { return ((spxSelectPriceListBandsForDisplayByPriceListRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectPriceListBandsForDisplayByPriceListRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectPriceListBandsForDisplayByPriceListRow); }
        }

        public partial class spxSelectPriceListBandsForDisplayByPriceListRow : global::System.Data.DataRow {
            private spxSelectPriceListBandsForDisplayByPriceListDataTable tablespxSelectPriceListBandsForDisplayByPriceList;

            internal spxSelectPriceListBandsForDisplayByPriceListRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectPriceListBandsForDisplayByPriceList = ((spxSelectPriceListBandsForDisplayByPriceListDataTable)(this.Table)); }

            public int lngPKPriceListBand {
                get {
                    try { return ((int)(this[this.tablespxSelectPriceListBandsForDisplayByPriceList.lngPKPriceListBandColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPriceListBand' in table 'spxSelectPriceListBandsForDisplayByPriceList' is DBNull.", e); }
                }
                set { this[this.tablespxSelectPriceListBandsForDisplayByPriceList.lngPKPriceListBandColumn] = value; }
            }

            public string strBandName {
                get {
                    try { return ((string)(this[this.tablespxSelectPriceListBandsForDisplayByPriceList.strBandNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBandName' in table 'spxSelectPriceListBandsForDisplayByPriceList' is DBNull.", e); }
                }
                set { this[this.tablespxSelectPriceListBandsForDisplayByPriceList.strBandNameColumn] = value; }
            }

            public int lngFrom {
                get {
                    try { return ((int)(this[this.tablespxSelectPriceListBandsForDisplayByPriceList.lngFromColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFrom' in table 'spxSelectPriceListBandsForDisplayByPriceList' is DBNull.", e); }
                }
                set { this[this.tablespxSelectPriceListBandsForDisplayByPriceList.lngFromColumn] = value; }
            }

            public string strTo {
                get {
                    try { return ((string)(this[this.tablespxSelectPriceListBandsForDisplayByPriceList.strToColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTo' in table 'spxSelectPriceListBandsForDisplayByPriceList' is DBNull.", e); }
                }
                set { this[this.tablespxSelectPriceListBandsForDisplayByPriceList.strToColumn] = value; }
            }

            public double dblValue {
                get {
                    try { return ((double)(this[this.tablespxSelectPriceListBandsForDisplayByPriceList.dblValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblValue' in table 'spxSelectPriceListBandsForDisplayByPriceList' is DBNull.", e); }
                }
                set { this[this.tablespxSelectPriceListBandsForDisplayByPriceList.dblValueColumn] = value; }
            }
        }
    }
}
