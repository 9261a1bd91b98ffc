// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstQPortalTransaction : global::System.Data.DataSet {
        private tblQPortalTransactionDataTable tabletblQPortalTransaction;

        public dstQPortalTransaction() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblQPortalTransactionDataTable tblQPortalTransaction { get { return this.tabletblQPortalTransaction; } }

        public override global::System.Data.DataSet Clone() {
            dstQPortalTransaction cln = ((dstQPortalTransaction)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblQPortalTransaction = ((tblQPortalTransactionDataTable)(base.Tables["tblQPortalTransaction"]));
            if ((this.tabletblQPortalTransaction != null)) {
                this.tabletblQPortalTransaction.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstQPortalTransaction";
            this.tabletblQPortalTransaction = new tblQPortalTransactionDataTable();
            base.Tables.Add(this.tabletblQPortalTransaction);
        }

        public partial class tblQPortalTransactionDataTable : global::System.Data.TypedTableBase<tblQPortalTransactionRow> {
            private global::System.Data.DataColumn columnlngPKQPortalTransaction;
            private global::System.Data.DataColumn columnlngenmWebAPIMethod;
            private global::System.Data.DataColumn columnstrStatus;
            private global::System.Data.DataColumn columnstrToken;
            private global::System.Data.DataColumn columnstrErrorCode;
            private global::System.Data.DataColumn columnstrErrorMessage;
            private global::System.Data.DataColumn columnlngenmTransactionLocation;

            public tblQPortalTransactionDataTable() {
                this.TableName = "tblQPortalTransaction";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKQPortalTransactionColumn { get { return this.columnlngPKQPortalTransaction; } }
            public global::System.Data.DataColumn lngenmWebAPIMethodColumn { get { return this.columnlngenmWebAPIMethod; } }
            public global::System.Data.DataColumn strStatusColumn { get { return this.columnstrStatus; } }
            public global::System.Data.DataColumn strTokenColumn { get { return this.columnstrToken; } }
            public global::System.Data.DataColumn strErrorCodeColumn { get { return this.columnstrErrorCode; } }
            public global::System.Data.DataColumn strErrorMessageColumn { get { return this.columnstrErrorMessage; } }
            public global::System.Data.DataColumn lngenmTransactionLocationColumn { get { return this.columnlngenmTransactionLocation; } }

            public int Count { get { return this.Rows.Count; } }

            public tblQPortalTransactionRow this[int index] { get { return ((tblQPortalTransactionRow)(this.Rows[index])); } }

            public void AddtblQPortalTransactionRow(tblQPortalTransactionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblQPortalTransactionDataTable cln = ((tblQPortalTransactionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblQPortalTransactionDataTable(); }

            internal void InitVars() {
                this.columnlngPKQPortalTransaction = base.Columns["lngPKQPortalTransaction"];
                this.columnlngenmWebAPIMethod = base.Columns["lngenmWebAPIMethod"];
                this.columnstrStatus = base.Columns["strStatus"];
                this.columnstrToken = base.Columns["strToken"];
                this.columnstrErrorCode = base.Columns["strErrorCode"];
                this.columnstrErrorMessage = base.Columns["strErrorMessage"];
                this.columnlngenmTransactionLocation = base.Columns["lngenmTransactionLocation"];
            }

            private void InitClass() {
                this.columnlngPKQPortalTransaction = new global::System.Data.DataColumn("lngPKQPortalTransaction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKQPortalTransaction);
                this.columnlngenmWebAPIMethod = new global::System.Data.DataColumn("lngenmWebAPIMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmWebAPIMethod);
                this.columnstrStatus = new global::System.Data.DataColumn("strStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStatus);
                this.columnstrToken = new global::System.Data.DataColumn("strToken", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrToken);
                this.columnstrErrorCode = new global::System.Data.DataColumn("strErrorCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorCode);
                this.columnstrErrorMessage = new global::System.Data.DataColumn("strErrorMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorMessage);
                this.columnlngenmTransactionLocation = new global::System.Data.DataColumn("lngenmTransactionLocation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmTransactionLocation);
            }

            public tblQPortalTransactionRow NewtblQPortalTransactionRow() { return ((tblQPortalTransactionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblQPortalTransactionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblQPortalTransactionRow); }
        }

        public partial class tblQPortalTransactionRow : global::System.Data.DataRow {
            private tblQPortalTransactionDataTable tabletblQPortalTransaction;

            internal tblQPortalTransactionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblQPortalTransaction = ((tblQPortalTransactionDataTable)(this.Table)); }

            public int lngPKQPortalTransaction {
                get {
                    try { return ((int)(this[this.tabletblQPortalTransaction.lngPKQPortalTransactionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKQPortalTransaction' in table 'tblQPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblQPortalTransaction.lngPKQPortalTransactionColumn] = value; }
            }

            public int lngenmWebAPIMethod {
                get {
                    try { return ((int)(this[this.tabletblQPortalTransaction.lngenmWebAPIMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmWebAPIMethod' in table 'tblQPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblQPortalTransaction.lngenmWebAPIMethodColumn] = value; }
            }

            public string strStatus {
                get {
                    try { return ((string)(this[this.tabletblQPortalTransaction.strStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStatus' in table 'tblQPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblQPortalTransaction.strStatusColumn] = value; }
            }

            public string strToken {
                get {
                    try { return ((string)(this[this.tabletblQPortalTransaction.strTokenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strToken' in table 'tblQPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblQPortalTransaction.strTokenColumn] = value; }
            }

            public string strErrorCode {
                get {
                    try { return ((string)(this[this.tabletblQPortalTransaction.strErrorCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorCode' in table 'tblQPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblQPortalTransaction.strErrorCodeColumn] = value; }
            }

            public string strErrorMessage {
                get {
                    try { return ((string)(this[this.tabletblQPortalTransaction.strErrorMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorMessage' in table 'tblQPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblQPortalTransaction.strErrorMessageColumn] = value; }
            }

            public int lngenmTransactionLocation {
                get {
                    try { return ((int)(this[this.tabletblQPortalTransaction.lngenmTransactionLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmTransactionLocation' in table 'tblQPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblQPortalTransaction.lngenmTransactionLocationColumn] = value; }
            }
        }
    }
}
