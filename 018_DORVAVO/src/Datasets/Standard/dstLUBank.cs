// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUBank : global::System.Data.DataSet {
        private tblLUBankDataTable tabletblLUBank;

        public dstLUBank() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUBankDataTable tblLUBank { get { return this.tabletblLUBank; } }

        public override global::System.Data.DataSet Clone() {
            dstLUBank cln = ((dstLUBank)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUBank = ((tblLUBankDataTable)(base.Tables["tblLUBank"]));
            if ((this.tabletblLUBank != null)) {
                this.tabletblLUBank.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUBank";
            this.tabletblLUBank = new tblLUBankDataTable();
            base.Tables.Add(this.tabletblLUBank);
        }

        public partial class tblLUBankDataTable : global::System.Data.TypedTableBase<tblLUBankRow> {
            private global::System.Data.DataColumn columnlngPKLUBank;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrBankName;
            private global::System.Data.DataColumn columnstrBankSortCode;
            private global::System.Data.DataColumn columnstrBankBranch;

            public tblLUBankDataTable() {
                this.TableName = "tblLUBank";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUBankColumn { get { return this.columnlngPKLUBank; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strBankNameColumn { get { return this.columnstrBankName; } }
            public global::System.Data.DataColumn strBankSortCodeColumn { get { return this.columnstrBankSortCode; } }
            public global::System.Data.DataColumn strBankBranchColumn { get { return this.columnstrBankBranch; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUBankRow this[int index] { get { return ((tblLUBankRow)(this.Rows[index])); } }

            public void AddtblLUBankRow(tblLUBankRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUBankDataTable cln = ((tblLUBankDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUBankDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUBank = base.Columns["lngPKLUBank"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrBankName = base.Columns["strBankName"];
                this.columnstrBankSortCode = base.Columns["strBankSortCode"];
                this.columnstrBankBranch = base.Columns["strBankBranch"];
            }

            private void InitClass() {
                this.columnlngPKLUBank = new global::System.Data.DataColumn("lngPKLUBank", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUBank);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrBankName = new global::System.Data.DataColumn("strBankName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankName);
                this.columnstrBankSortCode = new global::System.Data.DataColumn("strBankSortCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankSortCode);
                this.columnstrBankBranch = new global::System.Data.DataColumn("strBankBranch", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankBranch);
            }

            public tblLUBankRow NewtblLUBankRow() { return ((tblLUBankRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUBankRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUBankRow); }
        }

        public partial class tblLUBankRow : global::System.Data.DataRow {
            private tblLUBankDataTable tabletblLUBank;

            internal tblLUBankRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUBank = ((tblLUBankDataTable)(this.Table)); }

            public int lngPKLUBank {
                get {
                    try { return ((int)(this[this.tabletblLUBank.lngPKLUBankColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUBank' in table 'tblLUBank' is DBNull.", e); }
                }
                set { this[this.tabletblLUBank.lngPKLUBankColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUBank.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUBank' is DBNull.", e); }
                }
                set { this[this.tabletblLUBank.lngSortOrderColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblLUBank.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblLUBank' is DBNull.", e); }
                }
                set { this[this.tabletblLUBank.blnModifiableColumn] = value; }
            }

            public string strBankName {
                get {
                    try { return ((string)(this[this.tabletblLUBank.strBankNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankName' in table 'tblLUBank' is DBNull.", e); }
                }
                set { this[this.tabletblLUBank.strBankNameColumn] = value; }
            }

            public string strBankSortCode {
                get {
                    try { return ((string)(this[this.tabletblLUBank.strBankSortCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankSortCode' in table 'tblLUBank' is DBNull.", e); }
                }
                set { this[this.tabletblLUBank.strBankSortCodeColumn] = value; }
            }

            public string strBankBranch {
                get {
                    try { return ((string)(this[this.tabletblLUBank.strBankBranchColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankBranch' in table 'tblLUBank' is DBNull.", e); }
                }
                set { this[this.tabletblLUBank.strBankBranchColumn] = value; }
            }
        }
    }
}
