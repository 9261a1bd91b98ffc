// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPensionExportGroup : global::System.Data.DataSet {
        private tblPensionExportGroupDataTable tabletblPensionExportGroup;

        public dstPensionExportGroup() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPensionExportGroupDataTable tblPensionExportGroup { get { return this.tabletblPensionExportGroup; } }

        public override global::System.Data.DataSet Clone() {
            dstPensionExportGroup cln = ((dstPensionExportGroup)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPensionExportGroup = ((tblPensionExportGroupDataTable)(base.Tables["tblPensionExportGroup"]));
            if ((this.tabletblPensionExportGroup != null)) {
                this.tabletblPensionExportGroup.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPensionExportGroup";
            this.tabletblPensionExportGroup = new tblPensionExportGroupDataTable();
            base.Tables.Add(this.tabletblPensionExportGroup);
        }

        public partial class tblPensionExportGroupDataTable : global::System.Data.TypedTableBase<tblPensionExportGroupRow> {
            private global::System.Data.DataColumn columnlngPKPensionExportGroup;
            private global::System.Data.DataColumn columnstrRowGroup;
            private global::System.Data.DataColumn columnlngRowOrder;

            public tblPensionExportGroupDataTable() {
                this.TableName = "tblPensionExportGroup";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPensionExportGroupColumn { get { return this.columnlngPKPensionExportGroup; } }
            public global::System.Data.DataColumn strRowGroupColumn { get { return this.columnstrRowGroup; } }
            public global::System.Data.DataColumn lngRowOrderColumn { get { return this.columnlngRowOrder; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPensionExportGroupRow this[int index] { get { return ((tblPensionExportGroupRow)(this.Rows[index])); } }

            public void AddtblPensionExportGroupRow(tblPensionExportGroupRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPensionExportGroupDataTable cln = ((tblPensionExportGroupDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPensionExportGroupDataTable(); }

            internal void InitVars() {
                this.columnlngPKPensionExportGroup = base.Columns["lngPKPensionExportGroup"];
                this.columnstrRowGroup = base.Columns["strRowGroup"];
                this.columnlngRowOrder = base.Columns["lngRowOrder"];
            }

            private void InitClass() {
                this.columnlngPKPensionExportGroup = new global::System.Data.DataColumn("lngPKPensionExportGroup", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionExportGroup);
                this.columnstrRowGroup = new global::System.Data.DataColumn("strRowGroup", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRowGroup);
                this.columnlngRowOrder = new global::System.Data.DataColumn("lngRowOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngRowOrder);
            }

            public tblPensionExportGroupRow NewtblPensionExportGroupRow() { return ((tblPensionExportGroupRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPensionExportGroupRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPensionExportGroupRow); }
        }

        public partial class tblPensionExportGroupRow : global::System.Data.DataRow {
            private tblPensionExportGroupDataTable tabletblPensionExportGroup;

            internal tblPensionExportGroupRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPensionExportGroup = ((tblPensionExportGroupDataTable)(this.Table)); }

            public int lngPKPensionExportGroup {
                get {
                    try { return ((int)(this[this.tabletblPensionExportGroup.lngPKPensionExportGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionExportGroup' in table 'tblPensionExportGroup' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportGroup.lngPKPensionExportGroupColumn] = value; }
            }

            public string strRowGroup {
                get {
                    try { return ((string)(this[this.tabletblPensionExportGroup.strRowGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRowGroup' in table 'tblPensionExportGroup' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportGroup.strRowGroupColumn] = value; }
            }

            public int lngRowOrder {
                get {
                    try { return ((int)(this[this.tabletblPensionExportGroup.lngRowOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngRowOrder' in table 'tblPensionExportGroup' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportGroup.lngRowOrderColumn] = value; }
            }
        }
    }
}
