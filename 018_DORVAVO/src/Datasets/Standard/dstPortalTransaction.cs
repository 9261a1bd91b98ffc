// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPortalTransaction : global::System.Data.DataSet {
        private tblPortalTransactionDataTable tabletblPortalTransaction;

        public dstPortalTransaction() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPortalTransactionDataTable tblPortalTransaction { get { return this.tabletblPortalTransaction; } }

        public override global::System.Data.DataSet Clone() {
            dstPortalTransaction cln = ((dstPortalTransaction)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPortalTransaction = ((tblPortalTransactionDataTable)(base.Tables["tblPortalTransaction"]));
            if ((this.tabletblPortalTransaction != null)) {
                this.tabletblPortalTransaction.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPortalTransaction";
            this.tabletblPortalTransaction = new tblPortalTransactionDataTable();
            base.Tables.Add(this.tabletblPortalTransaction);
        }

        public partial class tblPortalTransactionDataTable : global::System.Data.TypedTableBase<tblPortalTransactionRow> {
            private global::System.Data.DataColumn columnlngPKPortalTransaction;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnstrToken;
            private global::System.Data.DataColumn columnstrURI;
            private global::System.Data.DataColumn columnstrDataReceived;
            private global::System.Data.DataColumn columnstrDataSent;
            private global::System.Data.DataColumn columnstrRefreshToken;
            private global::System.Data.DataColumn columnlngenmPortalSubmissionStatus;

            public tblPortalTransactionDataTable() {
                this.TableName = "tblPortalTransaction";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPortalTransactionColumn { get { return this.columnlngPKPortalTransaction; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn strTokenColumn { get { return this.columnstrToken; } }
            public global::System.Data.DataColumn strURIColumn { get { return this.columnstrURI; } }
            public global::System.Data.DataColumn strDataReceivedColumn { get { return this.columnstrDataReceived; } }
            public global::System.Data.DataColumn strDataSentColumn { get { return this.columnstrDataSent; } }
            public global::System.Data.DataColumn strRefreshTokenColumn { get { return this.columnstrRefreshToken; } }
            public global::System.Data.DataColumn lngenmPortalSubmissionStatusColumn { get { return this.columnlngenmPortalSubmissionStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPortalTransactionRow this[int index] { get { return ((tblPortalTransactionRow)(this.Rows[index])); } }

            public void AddtblPortalTransactionRow(tblPortalTransactionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalTransactionDataTable cln = ((tblPortalTransactionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalTransactionDataTable(); }

            internal void InitVars() {
                this.columnlngPKPortalTransaction = base.Columns["lngPKPortalTransaction"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnstrToken = base.Columns["strToken"];
                this.columnstrURI = base.Columns["strURI"];
                this.columnstrDataReceived = base.Columns["strDataReceived"];
                this.columnstrDataSent = base.Columns["strDataSent"];
                this.columnstrRefreshToken = base.Columns["strRefreshToken"];
                this.columnlngenmPortalSubmissionStatus = base.Columns["lngenmPortalSubmissionStatus"];
            }

            private void InitClass() {
                this.columnlngPKPortalTransaction = new global::System.Data.DataColumn("lngPKPortalTransaction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPortalTransaction);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnstrToken = new global::System.Data.DataColumn("strToken", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrToken);
                this.columnstrURI = new global::System.Data.DataColumn("strURI", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrURI);
                this.columnstrDataReceived = new global::System.Data.DataColumn("strDataReceived", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDataReceived);
                this.columnstrDataSent = new global::System.Data.DataColumn("strDataSent", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDataSent);
                this.columnstrRefreshToken = new global::System.Data.DataColumn("strRefreshToken", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRefreshToken);
                this.columnlngenmPortalSubmissionStatus = new global::System.Data.DataColumn("lngenmPortalSubmissionStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalSubmissionStatus);
            }

            public tblPortalTransactionRow NewtblPortalTransactionRow() { return ((tblPortalTransactionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalTransactionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalTransactionRow); }
        }

        public partial class tblPortalTransactionRow : global::System.Data.DataRow {
            private tblPortalTransactionDataTable tabletblPortalTransaction;

            internal tblPortalTransactionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalTransaction = ((tblPortalTransactionDataTable)(this.Table)); }

            public int lngPKPortalTransaction {
                get {
                    try { return ((int)(this[this.tabletblPortalTransaction.lngPKPortalTransactionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPortalTransaction' in table 'tblPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPortalTransaction.lngPKPortalTransactionColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblPortalTransaction.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPortalTransaction.lngFKUserColumn] = value; }
            }

            public string strToken {
                get {
                    try { return ((string)(this[this.tabletblPortalTransaction.strTokenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strToken' in table 'tblPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPortalTransaction.strTokenColumn] = value; }
            }

            public string strURI {
                get {
                    try { return ((string)(this[this.tabletblPortalTransaction.strURIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strURI' in table 'tblPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPortalTransaction.strURIColumn] = value; }
            }

            public string strDataReceived {
                get {
                    try { return ((string)(this[this.tabletblPortalTransaction.strDataReceivedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDataReceived' in table 'tblPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPortalTransaction.strDataReceivedColumn] = value; }
            }

            public string strDataSent {
                get {
                    try { return ((string)(this[this.tabletblPortalTransaction.strDataSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDataSent' in table 'tblPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPortalTransaction.strDataSentColumn] = value; }
            }

            public string strRefreshToken {
                get {
                    try { return ((string)(this[this.tabletblPortalTransaction.strRefreshTokenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRefreshToken' in table 'tblPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPortalTransaction.strRefreshTokenColumn] = value; }
            }

            public int lngenmPortalSubmissionStatus {
                get {
                    try { return ((int)(this[this.tabletblPortalTransaction.lngenmPortalSubmissionStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalSubmissionStatus' in table 'tblPortalTransaction' is DBNull.", e); }
                }
                set { this[this.tabletblPortalTransaction.lngenmPortalSubmissionStatusColumn] = value; }
            }
        }
    }
}
