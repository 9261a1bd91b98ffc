// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstAccountDB : global::System.Data.DataSet {
        private tblAccountDBDataTable tabletblAccountDB;

        public dstAccountDB() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblAccountDBDataTable tblAccountDB { get { return this.tabletblAccountDB; } }

        public override global::System.Data.DataSet Clone() {
            dstAccountDB cln = ((dstAccountDB)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblAccountDB = ((tblAccountDBDataTable)(base.Tables["tblAccountDB"]));
            if ((this.tabletblAccountDB != null)) {
                this.tabletblAccountDB.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstAccountDB";
            this.tabletblAccountDB = new tblAccountDBDataTable();
            base.Tables.Add(this.tabletblAccountDB);
        }

        public partial class tblAccountDBDataTable : global::System.Data.TypedTableBase<tblAccountDBRow> {
            private global::System.Data.DataColumn columnlngPKAccountDB;
            private global::System.Data.DataColumn columnlngFKAccount;

            public tblAccountDBDataTable() {
                this.TableName = "tblAccountDB";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKAccountDBColumn { get { return this.columnlngPKAccountDB; } }
            public global::System.Data.DataColumn lngFKAccountColumn { get { return this.columnlngFKAccount; } }

            public int Count { get { return this.Rows.Count; } }

            public tblAccountDBRow this[int index] { get { return ((tblAccountDBRow)(this.Rows[index])); } }

            public void AddtblAccountDBRow(tblAccountDBRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblAccountDBDataTable cln = ((tblAccountDBDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblAccountDBDataTable(); }

            internal void InitVars() {
                this.columnlngPKAccountDB = base.Columns["lngPKAccountDB"];
                this.columnlngFKAccount = base.Columns["lngFKAccount"];
            }

            private void InitClass() {
                this.columnlngPKAccountDB = new global::System.Data.DataColumn("lngPKAccountDB", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAccountDB);
                this.columnlngFKAccount = new global::System.Data.DataColumn("lngFKAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAccount);
            }

            public tblAccountDBRow NewtblAccountDBRow() { return ((tblAccountDBRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblAccountDBRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblAccountDBRow); }
        }

        public partial class tblAccountDBRow : global::System.Data.DataRow {
            private tblAccountDBDataTable tabletblAccountDB;

            internal tblAccountDBRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblAccountDB = ((tblAccountDBDataTable)(this.Table)); }

            public int lngPKAccountDB {
                get {
                    try { return ((int)(this[this.tabletblAccountDB.lngPKAccountDBColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAccountDB' in table 'tblAccountDB' is DBNull.", e); }
                }
                set { this[this.tabletblAccountDB.lngPKAccountDBColumn] = value; }
            }

            public int lngFKAccount {
                get {
                    try { return ((int)(this[this.tabletblAccountDB.lngFKAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAccount' in table 'tblAccountDB' is DBNull.", e); }
                }
                set { this[this.tabletblAccountDB.lngFKAccountColumn] = value; }
            }
        }
    }
}
