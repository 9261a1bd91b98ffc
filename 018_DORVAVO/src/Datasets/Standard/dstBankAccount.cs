// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstBankAccount : global::System.Data.DataSet {
        private tblBankAccountDataTable tabletblBankAccount;

        public dstBankAccount() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblBankAccountDataTable tblBankAccount { get { return this.tabletblBankAccount; } }

        public override global::System.Data.DataSet Clone() {
            dstBankAccount cln = ((dstBankAccount)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblBankAccount = ((tblBankAccountDataTable)(base.Tables["tblBankAccount"]));
            if ((this.tabletblBankAccount != null)) {
                this.tabletblBankAccount.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstBankAccount";
            this.tabletblBankAccount = new tblBankAccountDataTable();
            base.Tables.Add(this.tabletblBankAccount);
        }

        public partial class tblBankAccountDataTable : global::System.Data.TypedTableBase<tblBankAccountRow> {
            private global::System.Data.DataColumn columnlngPKBankAccount;
            private global::System.Data.DataColumn columnlngFKLUBank;
            private global::System.Data.DataColumn columnstrBankAccountNo;
            private global::System.Data.DataColumn columnstrBankAccountName;
            private global::System.Data.DataColumn columnstrBSocRollNo;
            private global::System.Data.DataColumn columnstrBOBSAutopayNo;
            private global::System.Data.DataColumn columnblnBlank;

            public tblBankAccountDataTable() {
                this.TableName = "tblBankAccount";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKBankAccountColumn { get { return this.columnlngPKBankAccount; } }
            public global::System.Data.DataColumn lngFKLUBankColumn { get { return this.columnlngFKLUBank; } }
            public global::System.Data.DataColumn strBankAccountNoColumn { get { return this.columnstrBankAccountNo; } }
            public global::System.Data.DataColumn strBankAccountNameColumn { get { return this.columnstrBankAccountName; } }
            public global::System.Data.DataColumn strBSocRollNoColumn { get { return this.columnstrBSocRollNo; } }
            public global::System.Data.DataColumn strBOBSAutopayNoColumn { get { return this.columnstrBOBSAutopayNo; } }
            public global::System.Data.DataColumn blnBlankColumn { get { return this.columnblnBlank; } }

            public int Count { get { return this.Rows.Count; } }

            public tblBankAccountRow this[int index] { get { return ((tblBankAccountRow)(this.Rows[index])); } }

            public void AddtblBankAccountRow(tblBankAccountRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblBankAccountDataTable cln = ((tblBankAccountDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblBankAccountDataTable(); }

            internal void InitVars() {
                this.columnlngPKBankAccount = base.Columns["lngPKBankAccount"];
                this.columnlngFKLUBank = base.Columns["lngFKLUBank"];
                this.columnstrBankAccountNo = base.Columns["strBankAccountNo"];
                this.columnstrBankAccountName = base.Columns["strBankAccountName"];
                this.columnstrBSocRollNo = base.Columns["strBSocRollNo"];
                this.columnstrBOBSAutopayNo = base.Columns["strBOBSAutopayNo"];
                this.columnblnBlank = base.Columns["blnBlank"];
            }

            private void InitClass() {
                this.columnlngPKBankAccount = new global::System.Data.DataColumn("lngPKBankAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBankAccount);
                this.columnlngFKLUBank = new global::System.Data.DataColumn("lngFKLUBank", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUBank);
                this.columnstrBankAccountNo = new global::System.Data.DataColumn("strBankAccountNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankAccountNo);
                this.columnstrBankAccountName = new global::System.Data.DataColumn("strBankAccountName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankAccountName);
                this.columnstrBSocRollNo = new global::System.Data.DataColumn("strBSocRollNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBSocRollNo);
                this.columnstrBOBSAutopayNo = new global::System.Data.DataColumn("strBOBSAutopayNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBOBSAutopayNo);
                this.columnblnBlank = new global::System.Data.DataColumn("blnBlank", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBlank);
            }

            public tblBankAccountRow NewtblBankAccountRow() { return ((tblBankAccountRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblBankAccountRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblBankAccountRow); }
        }

        public partial class tblBankAccountRow : global::System.Data.DataRow {
            private tblBankAccountDataTable tabletblBankAccount;

            internal tblBankAccountRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblBankAccount = ((tblBankAccountDataTable)(this.Table)); }

            public int lngPKBankAccount {
                get {
                    try { return ((int)(this[this.tabletblBankAccount.lngPKBankAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBankAccount' in table 'tblBankAccount' is DBNull.", e); }
                }
                set { this[this.tabletblBankAccount.lngPKBankAccountColumn] = value; }
            }

            public int lngFKLUBank {
                get {
                    try { return ((int)(this[this.tabletblBankAccount.lngFKLUBankColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUBank' in table 'tblBankAccount' is DBNull.", e); }
                }
                set { this[this.tabletblBankAccount.lngFKLUBankColumn] = value; }
            }

            public string strBankAccountNo {
                get {
                    try { return ((string)(this[this.tabletblBankAccount.strBankAccountNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankAccountNo' in table 'tblBankAccount' is DBNull.", e); }
                }
                set { this[this.tabletblBankAccount.strBankAccountNoColumn] = value; }
            }

            public string strBankAccountName {
                get {
                    try { return ((string)(this[this.tabletblBankAccount.strBankAccountNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankAccountName' in table 'tblBankAccount' is DBNull.", e); }
                }
                set { this[this.tabletblBankAccount.strBankAccountNameColumn] = value; }
            }

            public string strBSocRollNo {
                get {
                    try { return ((string)(this[this.tabletblBankAccount.strBSocRollNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBSocRollNo' in table 'tblBankAccount' is DBNull.", e); }
                }
                set { this[this.tabletblBankAccount.strBSocRollNoColumn] = value; }
            }

            public string strBOBSAutopayNo {
                get {
                    try { return ((string)(this[this.tabletblBankAccount.strBOBSAutopayNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBOBSAutopayNo' in table 'tblBankAccount' is DBNull.", e); }
                }
                set { this[this.tabletblBankAccount.strBOBSAutopayNoColumn] = value; }
            }

            public bool blnBlank {
                get {
                    try { return ((bool)(this[this.tabletblBankAccount.blnBlankColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBlank' in table 'tblBankAccount' is DBNull.", e); }
                }
                set { this[this.tabletblBankAccount.blnBlankColumn] = value; }
            }
        }
    }
}
