// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstSection : global::System.Data.DataSet {
        private tblSectionDataTable tabletblSection;

        public dstSection() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblSectionDataTable tblSection { get { return this.tabletblSection; } }

        public override global::System.Data.DataSet Clone() {
            dstSection cln = ((dstSection)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblSection = ((tblSectionDataTable)(base.Tables["tblSection"]));
            if ((this.tabletblSection != null)) {
                this.tabletblSection.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstSection";
            this.tabletblSection = new tblSectionDataTable();
            base.Tables.Add(this.tabletblSection);
        }

        public partial class tblSectionDataTable : global::System.Data.TypedTableBase<tblSectionRow> {
            private global::System.Data.DataColumn columnlngPKSection;
            private global::System.Data.DataColumn columnstrSection;

            public tblSectionDataTable() {
                this.TableName = "tblSection";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKSectionColumn { get { return this.columnlngPKSection; } }
            public global::System.Data.DataColumn strSectionColumn { get { return this.columnstrSection; } }

            public int Count { get { return this.Rows.Count; } }

            public tblSectionRow this[int index] { get { return ((tblSectionRow)(this.Rows[index])); } }

            public void AddtblSectionRow(tblSectionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblSectionDataTable cln = ((tblSectionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblSectionDataTable(); }

            internal void InitVars() {
                this.columnlngPKSection = base.Columns["lngPKSection"];
                this.columnstrSection = base.Columns["strSection"];
            }

            private void InitClass() {
                this.columnlngPKSection = new global::System.Data.DataColumn("lngPKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKSection);
                this.columnstrSection = new global::System.Data.DataColumn("strSection", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSection);
            }

            public tblSectionRow NewtblSectionRow() { return ((tblSectionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblSectionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblSectionRow); }
        }

        public partial class tblSectionRow : global::System.Data.DataRow {
            private tblSectionDataTable tabletblSection;

            internal tblSectionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblSection = ((tblSectionDataTable)(this.Table)); }

            public int lngPKSection {
                get {
                    try { return ((int)(this[this.tabletblSection.lngPKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKSection' in table 'tblSection' is DBNull.", e); }
                }
                set { this[this.tabletblSection.lngPKSectionColumn] = value; }
            }

            public string strSection {
                get {
                    try { return ((string)(this[this.tabletblSection.strSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSection' in table 'tblSection' is DBNull.", e); }
                }
                set { this[this.tabletblSection.strSectionColumn] = value; }
            }
        }
    }
}
