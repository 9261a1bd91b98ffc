// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxDatabaseEmailMessagesForDGV : global::System.Data.DataSet {
        private spxSelectDatabaseEmailMessagesForDGVDataTable tablespxSelectDatabaseEmailMessagesForDGV;

        public dstxDatabaseEmailMessagesForDGV() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectDatabaseEmailMessagesForDGVDataTable spxSelectDatabaseEmailMessagesForDGV { get { return this.tablespxSelectDatabaseEmailMessagesForDGV; } }

        public override global::System.Data.DataSet Clone() {
            dstxDatabaseEmailMessagesForDGV cln = ((dstxDatabaseEmailMessagesForDGV)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectDatabaseEmailMessagesForDGV = ((spxSelectDatabaseEmailMessagesForDGVDataTable)(base.Tables["spxSelectDatabaseEmailMessagesForDGV"]));
            if ((this.tablespxSelectDatabaseEmailMessagesForDGV != null)) {
                this.tablespxSelectDatabaseEmailMessagesForDGV.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxDatabaseEmailMessagesForDGV";
            this.tablespxSelectDatabaseEmailMessagesForDGV = new spxSelectDatabaseEmailMessagesForDGVDataTable();
            base.Tables.Add(this.tablespxSelectDatabaseEmailMessagesForDGV);
        }

        public partial class spxSelectDatabaseEmailMessagesForDGVDataTable : global::System.Data.TypedTableBase<spxSelectDatabaseEmailMessagesForDGVRow> {
            private global::System.Data.DataColumn columnlngenmRecipient;
            private global::System.Data.DataColumn columnlngenmFeatureAction;
            private global::System.Data.DataColumn columnstrName;

            public spxSelectDatabaseEmailMessagesForDGVDataTable() {
                this.TableName = "spxSelectDatabaseEmailMessagesForDGV";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngenmRecipientColumn { get { return this.columnlngenmRecipient; } }
            public global::System.Data.DataColumn lngenmFeatureActionColumn { get { return this.columnlngenmFeatureAction; } }
            public global::System.Data.DataColumn strNameColumn { get { return this.columnstrName; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectDatabaseEmailMessagesForDGVRow this[int index] { get { return ((spxSelectDatabaseEmailMessagesForDGVRow)(this.Rows[index])); } }

            public void AddspxSelectDatabaseEmailMessagesForDGVRow(spxSelectDatabaseEmailMessagesForDGVRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectDatabaseEmailMessagesForDGVDataTable cln = ((spxSelectDatabaseEmailMessagesForDGVDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectDatabaseEmailMessagesForDGVDataTable(); }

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

            public spxSelectDatabaseEmailMessagesForDGVRow NewspxSelectDatabaseEmailMessagesForDGVRow() { return ((spxSelectDatabaseEmailMessagesForDGVRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectDatabaseEmailMessagesForDGVRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectDatabaseEmailMessagesForDGVRow); }
        }

        public partial class spxSelectDatabaseEmailMessagesForDGVRow : global::System.Data.DataRow {
            private spxSelectDatabaseEmailMessagesForDGVDataTable tablespxSelectDatabaseEmailMessagesForDGV;

            internal spxSelectDatabaseEmailMessagesForDGVRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectDatabaseEmailMessagesForDGV = ((spxSelectDatabaseEmailMessagesForDGVDataTable)(this.Table)); }

            public int lngenmRecipient {
                get {
                    try { return ((int)(this[this.tablespxSelectDatabaseEmailMessagesForDGV.lngenmRecipientColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRecipient' in table 'spxSelectDatabaseEmailMessagesForDGV' is DBNull.", e); }
                }
                set { this[this.tablespxSelectDatabaseEmailMessagesForDGV.lngenmRecipientColumn] = value; }
            }

            public int lngenmFeatureAction {
                get {
                    try { return ((int)(this[this.tablespxSelectDatabaseEmailMessagesForDGV.lngenmFeatureActionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmFeatureAction' in table 'spxSelectDatabaseEmailMessagesForDGV' is DBNull.", e); }
                }
                set { this[this.tablespxSelectDatabaseEmailMessagesForDGV.lngenmFeatureActionColumn] = value; }
            }

            public string strName {
                get {
                    try { return ((string)(this[this.tablespxSelectDatabaseEmailMessagesForDGV.strNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strName' in table 'spxSelectDatabaseEmailMessagesForDGV' is DBNull.", e); }
                }
                set { this[this.tablespxSelectDatabaseEmailMessagesForDGV.strNameColumn] = value; }
            }
        }
    }
}
