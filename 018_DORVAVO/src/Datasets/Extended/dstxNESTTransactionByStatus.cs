// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxNESTTransactionByStatus : global::System.Data.DataSet {
        private spxSelectNESTTransactionByStatusDataTable tablespxSelectNESTTransactionByStatus;

        public dstxNESTTransactionByStatus() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectNESTTransactionByStatusDataTable spxSelectNESTTransactionByStatus { get { return this.tablespxSelectNESTTransactionByStatus; } }

        public override global::System.Data.DataSet Clone() {
            dstxNESTTransactionByStatus cln = ((dstxNESTTransactionByStatus)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectNESTTransactionByStatus = ((spxSelectNESTTransactionByStatusDataTable)(base.Tables["spxSelectNESTTransactionByStatus"]));
            if ((this.tablespxSelectNESTTransactionByStatus != null)) {
                this.tablespxSelectNESTTransactionByStatus.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxNESTTransactionByStatus";
            this.tablespxSelectNESTTransactionByStatus = new spxSelectNESTTransactionByStatusDataTable();
            base.Tables.Add(this.tablespxSelectNESTTransactionByStatus);
        }

        public partial class spxSelectNESTTransactionByStatusDataTable : global::System.Data.TypedTableBase<spxSelectNESTTransactionByStatusRow> {
            private global::System.Data.DataColumn columnstrCompanyname;
            private global::System.Data.DataColumn columnlngAcknowledgementId;
            private global::System.Data.DataColumn columnlngenmWebApiMethod;
            private global::System.Data.DataColumn columnlngenmStatus;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columndtmExpectedCompletionTime;

            public spxSelectNESTTransactionByStatusDataTable() {
                this.TableName = "spxSelectNESTTransactionByStatus";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strCompanynameColumn { get { return this.columnstrCompanyname; } }
            public global::System.Data.DataColumn lngAcknowledgementIdColumn { get { return this.columnlngAcknowledgementId; } }
            public global::System.Data.DataColumn lngenmWebApiMethodColumn { get { return this.columnlngenmWebApiMethod; } }
            public global::System.Data.DataColumn lngenmStatusColumn { get { return this.columnlngenmStatus; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn dtmExpectedCompletionTimeColumn { get { return this.columndtmExpectedCompletionTime; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectNESTTransactionByStatusRow this[int index] { get { return ((spxSelectNESTTransactionByStatusRow)(this.Rows[index])); } }

            public void AddspxSelectNESTTransactionByStatusRow(spxSelectNESTTransactionByStatusRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectNESTTransactionByStatusDataTable cln = ((spxSelectNESTTransactionByStatusDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectNESTTransactionByStatusDataTable(); }

            internal void InitVars() {
                this.columnstrCompanyname = base.Columns["strCompanyname"];
                this.columnlngAcknowledgementId = base.Columns["lngAcknowledgementId"];
                this.columnlngenmWebApiMethod = base.Columns["lngenmWebApiMethod"];
                this.columnlngenmStatus = base.Columns["lngenmStatus"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columndtmExpectedCompletionTime = base.Columns["dtmExpectedCompletionTime"];
            }

            private void InitClass() {
                this.columnstrCompanyname = new global::System.Data.DataColumn("strCompanyname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyname);
                this.columnlngAcknowledgementId = new global::System.Data.DataColumn("lngAcknowledgementId", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAcknowledgementId);
                this.columnlngenmWebApiMethod = new global::System.Data.DataColumn("lngenmWebApiMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmWebApiMethod);
                this.columnlngenmStatus = new global::System.Data.DataColumn("lngenmStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmStatus);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columndtmExpectedCompletionTime = new global::System.Data.DataColumn("dtmExpectedCompletionTime", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmExpectedCompletionTime);
            }

            public spxSelectNESTTransactionByStatusRow NewspxSelectNESTTransactionByStatusRow() { return ((spxSelectNESTTransactionByStatusRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectNESTTransactionByStatusRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectNESTTransactionByStatusRow); }
        }

        public partial class spxSelectNESTTransactionByStatusRow : global::System.Data.DataRow {
            private spxSelectNESTTransactionByStatusDataTable tablespxSelectNESTTransactionByStatus;

            internal spxSelectNESTTransactionByStatusRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectNESTTransactionByStatus = ((spxSelectNESTTransactionByStatusDataTable)(this.Table)); }

            public string strCompanyname {
                get {
                    try { return ((string)(this[this.tablespxSelectNESTTransactionByStatus.strCompanynameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyname' in table 'spxSelectNESTTransactionByStatus' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTTransactionByStatus.strCompanynameColumn] = value; }
            }

            public int lngAcknowledgementId {
                get {
                    try { return ((int)(this[this.tablespxSelectNESTTransactionByStatus.lngAcknowledgementIdColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAcknowledgementId' in table 'spxSelectNESTTransactionByStatus' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTTransactionByStatus.lngAcknowledgementIdColumn] = value; }
            }

            public int lngenmWebApiMethod {
                get {
                    try { return ((int)(this[this.tablespxSelectNESTTransactionByStatus.lngenmWebApiMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmWebApiMethod' in table 'spxSelectNESTTransactionByStatus' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTTransactionByStatus.lngenmWebApiMethodColumn] = value; }
            }

            public int lngenmStatus {
                get {
                    try { return ((int)(this[this.tablespxSelectNESTTransactionByStatus.lngenmStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmStatus' in table 'spxSelectNESTTransactionByStatus' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTTransactionByStatus.lngenmStatusColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tablespxSelectNESTTransactionByStatus.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'spxSelectNESTTransactionByStatus' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTTransactionByStatus.lngFKCompanyColumn] = value; }
            }

            public global::System.DateTime dtmExpectedCompletionTime {
                get {
                    try { return ((global::System.DateTime)(this[this.tablespxSelectNESTTransactionByStatus.dtmExpectedCompletionTimeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmExpectedCompletionTime' in table 'spxSelectNESTTransactionByStatus' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTTransactionByStatus.dtmExpectedCompletionTimeColumn] = value; }
            }
        }
    }
}
