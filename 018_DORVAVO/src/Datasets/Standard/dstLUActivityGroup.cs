// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUActivityGroup : global::System.Data.DataSet {
        private tblLUActivityGroupDataTable tabletblLUActivityGroup;

        public dstLUActivityGroup() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUActivityGroupDataTable tblLUActivityGroup { get { return this.tabletblLUActivityGroup; } }

        public override global::System.Data.DataSet Clone() {
            dstLUActivityGroup cln = ((dstLUActivityGroup)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUActivityGroup = ((tblLUActivityGroupDataTable)(base.Tables["tblLUActivityGroup"]));
            if ((this.tabletblLUActivityGroup != null)) {
                this.tabletblLUActivityGroup.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUActivityGroup";
            this.tabletblLUActivityGroup = new tblLUActivityGroupDataTable();
            base.Tables.Add(this.tabletblLUActivityGroup);
        }

        public partial class tblLUActivityGroupDataTable : global::System.Data.TypedTableBase<tblLUActivityGroupRow> {
            private global::System.Data.DataColumn columnlngPKLUActivityGroup;
            private global::System.Data.DataColumn columnstrActivityGroupName;
            private global::System.Data.DataColumn columnstrDescription;

            public tblLUActivityGroupDataTable() {
                this.TableName = "tblLUActivityGroup";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUActivityGroupColumn { get { return this.columnlngPKLUActivityGroup; } }
            public global::System.Data.DataColumn strActivityGroupNameColumn { get { return this.columnstrActivityGroupName; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUActivityGroupRow this[int index] { get { return ((tblLUActivityGroupRow)(this.Rows[index])); } }

            public void AddtblLUActivityGroupRow(tblLUActivityGroupRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUActivityGroupDataTable cln = ((tblLUActivityGroupDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUActivityGroupDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUActivityGroup = base.Columns["lngPKLUActivityGroup"];
                this.columnstrActivityGroupName = base.Columns["strActivityGroupName"];
                this.columnstrDescription = base.Columns["strDescription"];
            }

            private void InitClass() {
                this.columnlngPKLUActivityGroup = new global::System.Data.DataColumn("lngPKLUActivityGroup", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUActivityGroup);
                this.columnstrActivityGroupName = new global::System.Data.DataColumn("strActivityGroupName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrActivityGroupName);
                this.columnstrDescription = new global::System.Data.DataColumn("strDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription);
            }

            public tblLUActivityGroupRow NewtblLUActivityGroupRow() { return ((tblLUActivityGroupRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUActivityGroupRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUActivityGroupRow); }
        }

        public partial class tblLUActivityGroupRow : global::System.Data.DataRow {
            private tblLUActivityGroupDataTable tabletblLUActivityGroup;

            internal tblLUActivityGroupRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUActivityGroup = ((tblLUActivityGroupDataTable)(this.Table)); }

            public int lngPKLUActivityGroup {
                get {
                    try { return ((int)(this[this.tabletblLUActivityGroup.lngPKLUActivityGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUActivityGroup' in table 'tblLUActivityGroup' is DBNull.", e); }
                }
                set { this[this.tabletblLUActivityGroup.lngPKLUActivityGroupColumn] = value; }
            }

            public string strActivityGroupName {
                get {
                    try { return ((string)(this[this.tabletblLUActivityGroup.strActivityGroupNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strActivityGroupName' in table 'tblLUActivityGroup' is DBNull.", e); }
                }
                set { this[this.tabletblLUActivityGroup.strActivityGroupNameColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tabletblLUActivityGroup.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'tblLUActivityGroup' is DBNull.", e); }
                }
                set { this[this.tabletblLUActivityGroup.strDescriptionColumn] = value; }
            }
        }
    }
}
