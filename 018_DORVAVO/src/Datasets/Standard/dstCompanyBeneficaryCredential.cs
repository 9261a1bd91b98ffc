// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyBeneficaryCredential : global::System.Data.DataSet {
        private tblCompanyBeneficaryCredentialDataTable tabletblCompanyBeneficaryCredential;

        public dstCompanyBeneficaryCredential() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyBeneficaryCredentialDataTable tblCompanyBeneficaryCredential { get { return this.tabletblCompanyBeneficaryCredential; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyBeneficaryCredential cln = ((dstCompanyBeneficaryCredential)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyBeneficaryCredential = ((tblCompanyBeneficaryCredentialDataTable)(base.Tables["tblCompanyBeneficaryCredential"]));
            if ((this.tabletblCompanyBeneficaryCredential != null)) {
                this.tabletblCompanyBeneficaryCredential.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyBeneficaryCredential";
            this.tabletblCompanyBeneficaryCredential = new tblCompanyBeneficaryCredentialDataTable();
            base.Tables.Add(this.tabletblCompanyBeneficaryCredential);
        }

        public partial class tblCompanyBeneficaryCredentialDataTable : global::System.Data.TypedTableBase<tblCompanyBeneficaryCredentialRow> {
            private global::System.Data.DataColumn columnlngPKCompanyBeneficaryCredential;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKBeneficiary;
            private global::System.Data.DataColumn columnlngFKCredential;

            public tblCompanyBeneficaryCredentialDataTable() {
                this.TableName = "tblCompanyBeneficaryCredential";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyBeneficaryCredentialColumn { get { return this.columnlngPKCompanyBeneficaryCredential; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKBeneficiaryColumn { get { return this.columnlngFKBeneficiary; } }
            public global::System.Data.DataColumn lngFKCredentialColumn { get { return this.columnlngFKCredential; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyBeneficaryCredentialRow this[int index] { get { return ((tblCompanyBeneficaryCredentialRow)(this.Rows[index])); } }

            public void AddtblCompanyBeneficaryCredentialRow(tblCompanyBeneficaryCredentialRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyBeneficaryCredentialDataTable cln = ((tblCompanyBeneficaryCredentialDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyBeneficaryCredentialDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyBeneficaryCredential = base.Columns["lngPKCompanyBeneficaryCredential"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKBeneficiary = base.Columns["lngFKBeneficiary"];
                this.columnlngFKCredential = base.Columns["lngFKCredential"];
            }

            private void InitClass() {
                this.columnlngPKCompanyBeneficaryCredential = new global::System.Data.DataColumn("lngPKCompanyBeneficaryCredential", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyBeneficaryCredential);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKBeneficiary = new global::System.Data.DataColumn("lngFKBeneficiary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBeneficiary);
                this.columnlngFKCredential = new global::System.Data.DataColumn("lngFKCredential", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCredential);
            }

            public tblCompanyBeneficaryCredentialRow NewtblCompanyBeneficaryCredentialRow() { return ((tblCompanyBeneficaryCredentialRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyBeneficaryCredentialRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyBeneficaryCredentialRow); }
        }

        public partial class tblCompanyBeneficaryCredentialRow : global::System.Data.DataRow {
            private tblCompanyBeneficaryCredentialDataTable tabletblCompanyBeneficaryCredential;

            internal tblCompanyBeneficaryCredentialRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyBeneficaryCredential = ((tblCompanyBeneficaryCredentialDataTable)(this.Table)); }

            public int lngPKCompanyBeneficaryCredential {
                get {
                    try { return ((int)(this[this.tabletblCompanyBeneficaryCredential.lngPKCompanyBeneficaryCredentialColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyBeneficaryCredential' in table 'tblCompanyBeneficaryCredential' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyBeneficaryCredential.lngPKCompanyBeneficaryCredentialColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyBeneficaryCredential.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyBeneficaryCredential' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyBeneficaryCredential.lngFKCompanyColumn] = value; }
            }

            public int lngFKBeneficiary {
                get {
                    try { return ((int)(this[this.tabletblCompanyBeneficaryCredential.lngFKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBeneficiary' in table 'tblCompanyBeneficaryCredential' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyBeneficaryCredential.lngFKBeneficiaryColumn] = value; }
            }

            public int lngFKCredential {
                get {
                    try { return ((int)(this[this.tabletblCompanyBeneficaryCredential.lngFKCredentialColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCredential' in table 'tblCompanyBeneficaryCredential' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyBeneficaryCredential.lngFKCredentialColumn] = value; }
            }
        }
    }
}
