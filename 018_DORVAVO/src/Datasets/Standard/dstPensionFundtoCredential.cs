// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPensionFundtoCredential : global::System.Data.DataSet {
        private tblPensionFundtoCredentialDataTable tabletblPensionFundtoCredential;

        public dstPensionFundtoCredential() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPensionFundtoCredentialDataTable tblPensionFundtoCredential { get { return this.tabletblPensionFundtoCredential; } }

        public override global::System.Data.DataSet Clone() {
            dstPensionFundtoCredential cln = ((dstPensionFundtoCredential)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPensionFundtoCredential = ((tblPensionFundtoCredentialDataTable)(base.Tables["tblPensionFundtoCredential"]));
            if ((this.tabletblPensionFundtoCredential != null)) {
                this.tabletblPensionFundtoCredential.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPensionFundtoCredential";
            this.tabletblPensionFundtoCredential = new tblPensionFundtoCredentialDataTable();
            base.Tables.Add(this.tabletblPensionFundtoCredential);
        }

        public partial class tblPensionFundtoCredentialDataTable : global::System.Data.TypedTableBase<tblPensionFundtoCredentialRow> {
            private global::System.Data.DataColumn columnlngPKPensionFundtoCredential;
            private global::System.Data.DataColumn columnlngFKPensionFund;
            private global::System.Data.DataColumn columnlngFKCredential;

            public tblPensionFundtoCredentialDataTable() {
                this.TableName = "tblPensionFundtoCredential";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPensionFundtoCredentialColumn { get { return this.columnlngPKPensionFundtoCredential; } }
            public global::System.Data.DataColumn lngFKPensionFundColumn { get { return this.columnlngFKPensionFund; } }
            public global::System.Data.DataColumn lngFKCredentialColumn { get { return this.columnlngFKCredential; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPensionFundtoCredentialRow this[int index] { get { return ((tblPensionFundtoCredentialRow)(this.Rows[index])); } }

            public void AddtblPensionFundtoCredentialRow(tblPensionFundtoCredentialRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPensionFundtoCredentialDataTable cln = ((tblPensionFundtoCredentialDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPensionFundtoCredentialDataTable(); }

            internal void InitVars() {
                this.columnlngPKPensionFundtoCredential = base.Columns["lngPKPensionFundtoCredential"];
                this.columnlngFKPensionFund = base.Columns["lngFKPensionFund"];
                this.columnlngFKCredential = base.Columns["lngFKCredential"];
            }

            private void InitClass() {
                this.columnlngPKPensionFundtoCredential = new global::System.Data.DataColumn("lngPKPensionFundtoCredential", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionFundtoCredential);
                this.columnlngFKPensionFund = new global::System.Data.DataColumn("lngFKPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPensionFund);
                this.columnlngFKCredential = new global::System.Data.DataColumn("lngFKCredential", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCredential);
            }

            public tblPensionFundtoCredentialRow NewtblPensionFundtoCredentialRow() { return ((tblPensionFundtoCredentialRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPensionFundtoCredentialRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPensionFundtoCredentialRow); }
        }

        public partial class tblPensionFundtoCredentialRow : global::System.Data.DataRow {
            private tblPensionFundtoCredentialDataTable tabletblPensionFundtoCredential;

            internal tblPensionFundtoCredentialRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPensionFundtoCredential = ((tblPensionFundtoCredentialDataTable)(this.Table)); }

            public int lngPKPensionFundtoCredential {
                get {
                    try { return ((int)(this[this.tabletblPensionFundtoCredential.lngPKPensionFundtoCredentialColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionFundtoCredential' in table 'tblPensionFundtoCredential' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFundtoCredential.lngPKPensionFundtoCredentialColumn] = value; }
            }

            public int lngFKPensionFund {
                get {
                    try { return ((int)(this[this.tabletblPensionFundtoCredential.lngFKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionFund' in table 'tblPensionFundtoCredential' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFundtoCredential.lngFKPensionFundColumn] = value; }
            }

            public int lngFKCredential {
                get {
                    try { return ((int)(this[this.tabletblPensionFundtoCredential.lngFKCredentialColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCredential' in table 'tblPensionFundtoCredential' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFundtoCredential.lngFKCredentialColumn] = value; }
            }
        }
    }
}
