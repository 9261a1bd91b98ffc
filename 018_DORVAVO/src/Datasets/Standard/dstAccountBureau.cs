// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstAccountBureau : global::System.Data.DataSet {
        private tblAccountBureauDataTable tabletblAccountBureau;

        public dstAccountBureau() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblAccountBureauDataTable tblAccountBureau { get { return this.tabletblAccountBureau; } }

        public override global::System.Data.DataSet Clone() {
            dstAccountBureau cln = ((dstAccountBureau)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblAccountBureau = ((tblAccountBureauDataTable)(base.Tables["tblAccountBureau"]));
            if ((this.tabletblAccountBureau != null)) {
                this.tabletblAccountBureau.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstAccountBureau";
            this.tabletblAccountBureau = new tblAccountBureauDataTable();
            base.Tables.Add(this.tabletblAccountBureau);
        }

        public partial class tblAccountBureauDataTable : global::System.Data.TypedTableBase<tblAccountBureauRow> {
            private global::System.Data.DataColumn columnlngPKAccountBureau;
            private global::System.Data.DataColumn columnlngFKAccount;
            private global::System.Data.DataColumn columnlngFKBureau;

            public tblAccountBureauDataTable() {
                this.TableName = "tblAccountBureau";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKAccountBureauColumn { get { return this.columnlngPKAccountBureau; } }
            public global::System.Data.DataColumn lngFKAccountColumn { get { return this.columnlngFKAccount; } }
            public global::System.Data.DataColumn lngFKBureauColumn { get { return this.columnlngFKBureau; } }

            public int Count { get { return this.Rows.Count; } }

            public tblAccountBureauRow this[int index] { get { return ((tblAccountBureauRow)(this.Rows[index])); } }

            public void AddtblAccountBureauRow(tblAccountBureauRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblAccountBureauDataTable cln = ((tblAccountBureauDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblAccountBureauDataTable(); }

            internal void InitVars() {
                this.columnlngPKAccountBureau = base.Columns["lngPKAccountBureau"];
                this.columnlngFKAccount = base.Columns["lngFKAccount"];
                this.columnlngFKBureau = base.Columns["lngFKBureau"];
            }

            private void InitClass() {
                this.columnlngPKAccountBureau = new global::System.Data.DataColumn("lngPKAccountBureau", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAccountBureau);
                this.columnlngFKAccount = new global::System.Data.DataColumn("lngFKAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAccount);
                this.columnlngFKBureau = new global::System.Data.DataColumn("lngFKBureau", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBureau);
            }

            public tblAccountBureauRow NewtblAccountBureauRow() { return ((tblAccountBureauRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblAccountBureauRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblAccountBureauRow); }
        }

        public partial class tblAccountBureauRow : global::System.Data.DataRow {
            private tblAccountBureauDataTable tabletblAccountBureau;

            internal tblAccountBureauRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblAccountBureau = ((tblAccountBureauDataTable)(this.Table)); }

            public int lngPKAccountBureau {
                get {
                    try { return ((int)(this[this.tabletblAccountBureau.lngPKAccountBureauColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAccountBureau' in table 'tblAccountBureau' is DBNull.", e); }
                }
                set { this[this.tabletblAccountBureau.lngPKAccountBureauColumn] = value; }
            }

            public int lngFKAccount {
                get {
                    try { return ((int)(this[this.tabletblAccountBureau.lngFKAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAccount' in table 'tblAccountBureau' is DBNull.", e); }
                }
                set { this[this.tabletblAccountBureau.lngFKAccountColumn] = value; }
            }

            public int lngFKBureau {
                get {
                    try { return ((int)(this[this.tabletblAccountBureau.lngFKBureauColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBureau' in table 'tblAccountBureau' is DBNull.", e); }
                }
                set { this[this.tabletblAccountBureau.lngFKBureauColumn] = value; }
            }
        }
    }
}
