// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstBureauBankAccount : global::System.Data.DataSet {
        private tblBureauBankAccountDataTable tabletblBureauBankAccount;

        public dstBureauBankAccount() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblBureauBankAccountDataTable tblBureauBankAccount { get { return this.tabletblBureauBankAccount; } }

        public override global::System.Data.DataSet Clone() {
            dstBureauBankAccount cln = ((dstBureauBankAccount)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblBureauBankAccount = ((tblBureauBankAccountDataTable)(base.Tables["tblBureauBankAccount"]));
            if ((this.tabletblBureauBankAccount != null)) {
                this.tabletblBureauBankAccount.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstBureauBankAccount";
            this.tabletblBureauBankAccount = new tblBureauBankAccountDataTable();
            base.Tables.Add(this.tabletblBureauBankAccount);
        }

        public partial class tblBureauBankAccountDataTable : global::System.Data.TypedTableBase<tblBureauBankAccountRow> {
            private global::System.Data.DataColumn columnlngPKBureauBankAccount;
            private global::System.Data.DataColumn columnlngFKBureau;
            private global::System.Data.DataColumn columnlngFKBankAccount;

            public tblBureauBankAccountDataTable() {
                this.TableName = "tblBureauBankAccount";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKBureauBankAccountColumn { get { return this.columnlngPKBureauBankAccount; } }
            public global::System.Data.DataColumn lngFKBureauColumn { get { return this.columnlngFKBureau; } }
            public global::System.Data.DataColumn lngFKBankAccountColumn { get { return this.columnlngFKBankAccount; } }

            public int Count { get { return this.Rows.Count; } }

            public tblBureauBankAccountRow this[int index] { get { return ((tblBureauBankAccountRow)(this.Rows[index])); } }

            public void AddtblBureauBankAccountRow(tblBureauBankAccountRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblBureauBankAccountDataTable cln = ((tblBureauBankAccountDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblBureauBankAccountDataTable(); }

            internal void InitVars() {
                this.columnlngPKBureauBankAccount = base.Columns["lngPKBureauBankAccount"];
                this.columnlngFKBureau = base.Columns["lngFKBureau"];
                this.columnlngFKBankAccount = base.Columns["lngFKBankAccount"];
            }

            private void InitClass() {
                this.columnlngPKBureauBankAccount = new global::System.Data.DataColumn("lngPKBureauBankAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBureauBankAccount);
                this.columnlngFKBureau = new global::System.Data.DataColumn("lngFKBureau", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBureau);
                this.columnlngFKBankAccount = new global::System.Data.DataColumn("lngFKBankAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBankAccount);
            }

            public tblBureauBankAccountRow NewtblBureauBankAccountRow() { return ((tblBureauBankAccountRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblBureauBankAccountRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblBureauBankAccountRow); }
        }

        public partial class tblBureauBankAccountRow : global::System.Data.DataRow {
            private tblBureauBankAccountDataTable tabletblBureauBankAccount;

            internal tblBureauBankAccountRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblBureauBankAccount = ((tblBureauBankAccountDataTable)(this.Table)); }

            public int lngPKBureauBankAccount {
                get {
                    try { return ((int)(this[this.tabletblBureauBankAccount.lngPKBureauBankAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBureauBankAccount' in table 'tblBureauBankAccount' is DBNull.", e); }
                }
                set { this[this.tabletblBureauBankAccount.lngPKBureauBankAccountColumn] = value; }
            }

            public int lngFKBureau {
                get {
                    try { return ((int)(this[this.tabletblBureauBankAccount.lngFKBureauColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBureau' in table 'tblBureauBankAccount' is DBNull.", e); }
                }
                set { this[this.tabletblBureauBankAccount.lngFKBureauColumn] = value; }
            }

            public int lngFKBankAccount {
                get {
                    try { return ((int)(this[this.tabletblBureauBankAccount.lngFKBankAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBankAccount' in table 'tblBureauBankAccount' is DBNull.", e); }
                }
                set { this[this.tabletblBureauBankAccount.lngFKBankAccountColumn] = value; }
            }
        }
    }
}
