// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCredentialBureau : global::System.Data.DataSet {
        private tblCredentialBureauDataTable tabletblCredentialBureau;

        public dstCredentialBureau() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCredentialBureauDataTable tblCredentialBureau { get { return this.tabletblCredentialBureau; } }

        public override global::System.Data.DataSet Clone() {
            dstCredentialBureau cln = ((dstCredentialBureau)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCredentialBureau = ((tblCredentialBureauDataTable)(base.Tables["tblCredentialBureau"]));
            if ((this.tabletblCredentialBureau != null)) {
                this.tabletblCredentialBureau.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCredentialBureau";
            this.tabletblCredentialBureau = new tblCredentialBureauDataTable();
            base.Tables.Add(this.tabletblCredentialBureau);
        }

        public partial class tblCredentialBureauDataTable : global::System.Data.TypedTableBase<tblCredentialBureauRow> {
            private global::System.Data.DataColumn columnlngPKCredentialBureau;
            private global::System.Data.DataColumn columnlngFKAccount;
            private global::System.Data.DataColumn columnlngFKBureau;

            public tblCredentialBureauDataTable() {
                this.TableName = "tblCredentialBureau";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCredentialBureauColumn { get { return this.columnlngPKCredentialBureau; } }
            public global::System.Data.DataColumn lngFKAccountColumn { get { return this.columnlngFKAccount; } }
            public global::System.Data.DataColumn lngFKBureauColumn { get { return this.columnlngFKBureau; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCredentialBureauRow this[int index] { get { return ((tblCredentialBureauRow)(this.Rows[index])); } }

            public void AddtblCredentialBureauRow(tblCredentialBureauRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCredentialBureauDataTable cln = ((tblCredentialBureauDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCredentialBureauDataTable(); }

            internal void InitVars() {
                this.columnlngPKCredentialBureau = base.Columns["lngPKCredentialBureau"];
                this.columnlngFKAccount = base.Columns["lngFKAccount"];
                this.columnlngFKBureau = base.Columns["lngFKBureau"];
            }

            private void InitClass() {
                this.columnlngPKCredentialBureau = new global::System.Data.DataColumn("lngPKCredentialBureau", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCredentialBureau);
                this.columnlngFKAccount = new global::System.Data.DataColumn("lngFKAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAccount);
                this.columnlngFKBureau = new global::System.Data.DataColumn("lngFKBureau", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBureau);
            }

            public tblCredentialBureauRow NewtblCredentialBureauRow() { return ((tblCredentialBureauRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCredentialBureauRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCredentialBureauRow); }
        }

        public partial class tblCredentialBureauRow : global::System.Data.DataRow {
            private tblCredentialBureauDataTable tabletblCredentialBureau;

            internal tblCredentialBureauRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCredentialBureau = ((tblCredentialBureauDataTable)(this.Table)); }

            public int lngPKCredentialBureau {
                get {
                    try { return ((int)(this[this.tabletblCredentialBureau.lngPKCredentialBureauColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCredentialBureau' in table 'tblCredentialBureau' is DBNull.", e); }
                }
                set { this[this.tabletblCredentialBureau.lngPKCredentialBureauColumn] = value; }
            }

            public int lngFKAccount {
                get {
                    try { return ((int)(this[this.tabletblCredentialBureau.lngFKAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAccount' in table 'tblCredentialBureau' is DBNull.", e); }
                }
                set { this[this.tabletblCredentialBureau.lngFKAccountColumn] = value; }
            }

            public int lngFKBureau {
                get {
                    try { return ((int)(this[this.tabletblCredentialBureau.lngFKBureauColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBureau' in table 'tblCredentialBureau' is DBNull.", e); }
                }
                set { this[this.tabletblCredentialBureau.lngFKBureauColumn] = value; }
            }
        }
    }
}
