// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPortalAccount : global::System.Data.DataSet {
        private tblPortalAccountDataTable tabletblPortalAccount;

        public dstPortalAccount() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPortalAccountDataTable tblPortalAccount { get { return this.tabletblPortalAccount; } }

        public override global::System.Data.DataSet Clone() {
            dstPortalAccount cln = ((dstPortalAccount)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPortalAccount = ((tblPortalAccountDataTable)(base.Tables["tblPortalAccount"]));
            if ((this.tabletblPortalAccount != null)) {
                this.tabletblPortalAccount.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPortalAccount";
            this.tabletblPortalAccount = new tblPortalAccountDataTable();
            base.Tables.Add(this.tabletblPortalAccount);
        }

        public partial class tblPortalAccountDataTable : global::System.Data.TypedTableBase<tblPortalAccountRow> {
            private global::System.Data.DataColumn columnlngPKPortalAccount;
            private global::System.Data.DataColumn columnlngFKAEContact;
            private global::System.Data.DataColumn columnlngFKCredential;
            private global::System.Data.DataColumn columnlngenmPortalAccountType;
            private global::System.Data.DataColumn columnlngenmPortalAccountStatus;

            public tblPortalAccountDataTable() {
                this.TableName = "tblPortalAccount";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPortalAccountColumn { get { return this.columnlngPKPortalAccount; } }
            public global::System.Data.DataColumn lngFKAEContactColumn { get { return this.columnlngFKAEContact; } }
            public global::System.Data.DataColumn lngFKCredentialColumn { get { return this.columnlngFKCredential; } }
            public global::System.Data.DataColumn lngenmPortalAccountTypeColumn { get { return this.columnlngenmPortalAccountType; } }
            public global::System.Data.DataColumn lngenmPortalAccountStatusColumn { get { return this.columnlngenmPortalAccountStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPortalAccountRow this[int index] { get { return ((tblPortalAccountRow)(this.Rows[index])); } }

            public void AddtblPortalAccountRow(tblPortalAccountRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalAccountDataTable cln = ((tblPortalAccountDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalAccountDataTable(); }

            internal void InitVars() {
                this.columnlngPKPortalAccount = base.Columns["lngPKPortalAccount"];
                this.columnlngFKAEContact = base.Columns["lngFKAEContact"];
                this.columnlngFKCredential = base.Columns["lngFKCredential"];
                this.columnlngenmPortalAccountType = base.Columns["lngenmPortalAccountType"];
                this.columnlngenmPortalAccountStatus = base.Columns["lngenmPortalAccountStatus"];
            }

            private void InitClass() {
                this.columnlngPKPortalAccount = new global::System.Data.DataColumn("lngPKPortalAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPortalAccount);
                this.columnlngFKAEContact = new global::System.Data.DataColumn("lngFKAEContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAEContact);
                this.columnlngFKCredential = new global::System.Data.DataColumn("lngFKCredential", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCredential);
                this.columnlngenmPortalAccountType = new global::System.Data.DataColumn("lngenmPortalAccountType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalAccountType);
                this.columnlngenmPortalAccountStatus = new global::System.Data.DataColumn("lngenmPortalAccountStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalAccountStatus);
            }

            public tblPortalAccountRow NewtblPortalAccountRow() { return ((tblPortalAccountRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalAccountRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalAccountRow); }
        }

        public partial class tblPortalAccountRow : global::System.Data.DataRow {
            private tblPortalAccountDataTable tabletblPortalAccount;

            internal tblPortalAccountRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalAccount = ((tblPortalAccountDataTable)(this.Table)); }

            public int lngPKPortalAccount {
                get {
                    try { return ((int)(this[this.tabletblPortalAccount.lngPKPortalAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPortalAccount' in table 'tblPortalAccount' is DBNull.", e); }
                }
                set { this[this.tabletblPortalAccount.lngPKPortalAccountColumn] = value; }
            }

            public int lngFKAEContact {
                get {
                    try { return ((int)(this[this.tabletblPortalAccount.lngFKAEContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAEContact' in table 'tblPortalAccount' is DBNull.", e); }
                }
                set { this[this.tabletblPortalAccount.lngFKAEContactColumn] = value; }
            }

            public int lngFKCredential {
                get {
                    try { return ((int)(this[this.tabletblPortalAccount.lngFKCredentialColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCredential' in table 'tblPortalAccount' is DBNull.", e); }
                }
                set { this[this.tabletblPortalAccount.lngFKCredentialColumn] = value; }
            }

            public int lngenmPortalAccountType {
                get {
                    try { return ((int)(this[this.tabletblPortalAccount.lngenmPortalAccountTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalAccountType' in table 'tblPortalAccount' is DBNull.", e); }
                }
                set { this[this.tabletblPortalAccount.lngenmPortalAccountTypeColumn] = value; }
            }

            public int lngenmPortalAccountStatus {
                get {
                    try { return ((int)(this[this.tabletblPortalAccount.lngenmPortalAccountStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalAccountStatus' in table 'tblPortalAccount' is DBNull.", e); }
                }
                set { this[this.tabletblPortalAccount.lngenmPortalAccountStatusColumn] = value; }
            }
        }
    }
}
