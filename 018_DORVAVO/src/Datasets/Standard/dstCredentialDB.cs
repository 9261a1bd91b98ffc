// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCredentialDB : global::System.Data.DataSet {
        private tblCredentialDBDataTable tabletblCredentialDB;

        public dstCredentialDB() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCredentialDBDataTable tblCredentialDB { get { return this.tabletblCredentialDB; } }

        public override global::System.Data.DataSet Clone() {
            dstCredentialDB cln = ((dstCredentialDB)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCredentialDB = ((tblCredentialDBDataTable)(base.Tables["tblCredentialDB"]));
            if ((this.tabletblCredentialDB != null)) {
                this.tabletblCredentialDB.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCredentialDB";
            this.tabletblCredentialDB = new tblCredentialDBDataTable();
            base.Tables.Add(this.tabletblCredentialDB);
        }

        public partial class tblCredentialDBDataTable : global::System.Data.TypedTableBase<tblCredentialDBRow> {
            private global::System.Data.DataColumn columnlngPKCredentialDB;
            private global::System.Data.DataColumn columnlngFKAccount;

            public tblCredentialDBDataTable() {
                this.TableName = "tblCredentialDB";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCredentialDBColumn { get { return this.columnlngPKCredentialDB; } }
            public global::System.Data.DataColumn lngFKAccountColumn { get { return this.columnlngFKAccount; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCredentialDBRow this[int index] { get { return ((tblCredentialDBRow)(this.Rows[index])); } }

            public void AddtblCredentialDBRow(tblCredentialDBRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCredentialDBDataTable cln = ((tblCredentialDBDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCredentialDBDataTable(); }

            internal void InitVars() {
                this.columnlngPKCredentialDB = base.Columns["lngPKCredentialDB"];
                this.columnlngFKAccount = base.Columns["lngFKAccount"];
            }

            private void InitClass() {
                this.columnlngPKCredentialDB = new global::System.Data.DataColumn("lngPKCredentialDB", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCredentialDB);
                this.columnlngFKAccount = new global::System.Data.DataColumn("lngFKAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAccount);
            }

            public tblCredentialDBRow NewtblCredentialDBRow() { return ((tblCredentialDBRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCredentialDBRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCredentialDBRow); }
        }

        public partial class tblCredentialDBRow : global::System.Data.DataRow {
            private tblCredentialDBDataTable tabletblCredentialDB;

            internal tblCredentialDBRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCredentialDB = ((tblCredentialDBDataTable)(this.Table)); }

            public int lngPKCredentialDB {
                get {
                    try { return ((int)(this[this.tabletblCredentialDB.lngPKCredentialDBColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCredentialDB' in table 'tblCredentialDB' is DBNull.", e); }
                }
                set { this[this.tabletblCredentialDB.lngPKCredentialDBColumn] = value; }
            }

            public int lngFKAccount {
                get {
                    try { return ((int)(this[this.tabletblCredentialDB.lngFKAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAccount' in table 'tblCredentialDB' is DBNull.", e); }
                }
                set { this[this.tabletblCredentialDB.lngFKAccountColumn] = value; }
            }
        }
    }
}
