// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyEmailMessageForDGV : global::System.Data.DataSet {
        private spxSelectCompanyEmailMessagesForDGVDataTable tablespxSelectCompanyEmailMessagesForDGV;

        public dstxCompanyEmailMessageForDGV() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectCompanyEmailMessagesForDGVDataTable spxSelectCompanyEmailMessagesForDGV { get { return this.tablespxSelectCompanyEmailMessagesForDGV; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyEmailMessageForDGV cln = ((dstxCompanyEmailMessageForDGV)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectCompanyEmailMessagesForDGV = ((spxSelectCompanyEmailMessagesForDGVDataTable)(base.Tables["spxSelectCompanyEmailMessagesForDGV"]));
            if ((this.tablespxSelectCompanyEmailMessagesForDGV != null)) {
                this.tablespxSelectCompanyEmailMessagesForDGV.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyEmailMessageForDGV";
            this.tablespxSelectCompanyEmailMessagesForDGV = new spxSelectCompanyEmailMessagesForDGVDataTable();
            base.Tables.Add(this.tablespxSelectCompanyEmailMessagesForDGV);
        }

        public partial class spxSelectCompanyEmailMessagesForDGVDataTable : global::System.Data.TypedTableBase<spxSelectCompanyEmailMessagesForDGVRow> {
            private global::System.Data.DataColumn columnlngenmRecipient;
            private global::System.Data.DataColumn columnlngenmFeatureAction;
            private global::System.Data.DataColumn columnstrName;

            public spxSelectCompanyEmailMessagesForDGVDataTable() {
                this.TableName = "spxSelectCompanyEmailMessagesForDGV";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngenmRecipientColumn { get { return this.columnlngenmRecipient; } }
            public global::System.Data.DataColumn lngenmFeatureActionColumn { get { return this.columnlngenmFeatureAction; } }
            public global::System.Data.DataColumn strNameColumn { get { return this.columnstrName; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectCompanyEmailMessagesForDGVRow this[int index] { get { return ((spxSelectCompanyEmailMessagesForDGVRow)(this.Rows[index])); } }

            public void AddspxSelectCompanyEmailMessagesForDGVRow(spxSelectCompanyEmailMessagesForDGVRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectCompanyEmailMessagesForDGVDataTable cln = ((spxSelectCompanyEmailMessagesForDGVDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectCompanyEmailMessagesForDGVDataTable(); }

            internal void InitVars() {
                this.columnlngenmRecipient = base.Columns["lngenmRecipient"];
                this.columnlngenmFeatureAction = base.Columns["lngenmFeatureAction"];
                this.columnstrName = base.Columns["strName"];
            }

            private void InitClass() {
                this.columnlngenmRecipient = new global::System.Data.DataColumn("lngenmRecipient", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRecipient);
                this.columnlngenmFeatureAction = new global::System.Data.DataColumn("lngenmFeatureAction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmFeatureAction);
                this.columnstrName = new global::System.Data.DataColumn("strName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrName);
            }

            public spxSelectCompanyEmailMessagesForDGVRow NewspxSelectCompanyEmailMessagesForDGVRow() { return ((spxSelectCompanyEmailMessagesForDGVRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectCompanyEmailMessagesForDGVRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectCompanyEmailMessagesForDGVRow); }
        }

        public partial class spxSelectCompanyEmailMessagesForDGVRow : global::System.Data.DataRow {
            private spxSelectCompanyEmailMessagesForDGVDataTable tablespxSelectCompanyEmailMessagesForDGV;

            internal spxSelectCompanyEmailMessagesForDGVRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectCompanyEmailMessagesForDGV = ((spxSelectCompanyEmailMessagesForDGVDataTable)(this.Table)); }

            public int lngenmRecipient {
                get {
                    try { return ((int)(this[this.tablespxSelectCompanyEmailMessagesForDGV.lngenmRecipientColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRecipient' in table 'spxSelectCompanyEmailMessagesForDGV' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyEmailMessagesForDGV.lngenmRecipientColumn] = value; }
            }

            public int lngenmFeatureAction {
                get {
                    try { return ((int)(this[this.tablespxSelectCompanyEmailMessagesForDGV.lngenmFeatureActionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmFeatureAction' in table 'spxSelectCompanyEmailMessagesForDGV' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyEmailMessagesForDGV.lngenmFeatureActionColumn] = value; }
            }

            public string strName {
                get {
                    try { return ((string)(this[this.tablespxSelectCompanyEmailMessagesForDGV.strNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strName' in table 'spxSelectCompanyEmailMessagesForDGV' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyEmailMessagesForDGV.strNameColumn] = value; }
            }
        }
    }
}
