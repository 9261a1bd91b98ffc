// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstDatabaseEmailMessage : global::System.Data.DataSet {
        private tblDatabaseEmailMessageDataTable tabletblDatabaseEmailMessage;

        public dstDatabaseEmailMessage() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblDatabaseEmailMessageDataTable tblDatabaseEmailMessage { get { return this.tabletblDatabaseEmailMessage; } }

        public override global::System.Data.DataSet Clone() {
            dstDatabaseEmailMessage cln = ((dstDatabaseEmailMessage)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblDatabaseEmailMessage = ((tblDatabaseEmailMessageDataTable)(base.Tables["tblDatabaseEmailMessage"]));
            if ((this.tabletblDatabaseEmailMessage != null)) {
                this.tabletblDatabaseEmailMessage.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstDatabaseEmailMessage";
            this.tabletblDatabaseEmailMessage = new tblDatabaseEmailMessageDataTable();
            base.Tables.Add(this.tabletblDatabaseEmailMessage);
        }

        public partial class tblDatabaseEmailMessageDataTable : global::System.Data.TypedTableBase<tblDatabaseEmailMessageRow> {
            private global::System.Data.DataColumn columnlngPKDatabaseEmailMessage;
            private global::System.Data.DataColumn columnlngFKEmailMessage;
            private global::System.Data.DataColumn columnlngenmRecipient;
            private global::System.Data.DataColumn columnlngenmFeatureAction;

            public tblDatabaseEmailMessageDataTable() {
                this.TableName = "tblDatabaseEmailMessage";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKDatabaseEmailMessageColumn { get { return this.columnlngPKDatabaseEmailMessage; } }
            public global::System.Data.DataColumn lngFKEmailMessageColumn { get { return this.columnlngFKEmailMessage; } }
            public global::System.Data.DataColumn lngenmRecipientColumn { get { return this.columnlngenmRecipient; } }
            public global::System.Data.DataColumn lngenmFeatureActionColumn { get { return this.columnlngenmFeatureAction; } }

            public int Count { get { return this.Rows.Count; } }

            public tblDatabaseEmailMessageRow this[int index] { get { return ((tblDatabaseEmailMessageRow)(this.Rows[index])); } }

            public void AddtblDatabaseEmailMessageRow(tblDatabaseEmailMessageRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblDatabaseEmailMessageDataTable cln = ((tblDatabaseEmailMessageDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblDatabaseEmailMessageDataTable(); }

            internal void InitVars() {
                this.columnlngPKDatabaseEmailMessage = base.Columns["lngPKDatabaseEmailMessage"];
                this.columnlngFKEmailMessage = base.Columns["lngFKEmailMessage"];
                this.columnlngenmRecipient = base.Columns["lngenmRecipient"];
                this.columnlngenmFeatureAction = base.Columns["lngenmFeatureAction"];
            }

            private void InitClass() {
                this.columnlngPKDatabaseEmailMessage = new global::System.Data.DataColumn("lngPKDatabaseEmailMessage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKDatabaseEmailMessage);
                this.columnlngFKEmailMessage = new global::System.Data.DataColumn("lngFKEmailMessage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmailMessage);
                this.columnlngenmRecipient = new global::System.Data.DataColumn("lngenmRecipient", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRecipient);
                this.columnlngenmFeatureAction = new global::System.Data.DataColumn("lngenmFeatureAction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmFeatureAction);
            }

            public tblDatabaseEmailMessageRow NewtblDatabaseEmailMessageRow() { return ((tblDatabaseEmailMessageRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblDatabaseEmailMessageRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblDatabaseEmailMessageRow); }
        }

        public partial class tblDatabaseEmailMessageRow : global::System.Data.DataRow {
            private tblDatabaseEmailMessageDataTable tabletblDatabaseEmailMessage;

            internal tblDatabaseEmailMessageRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblDatabaseEmailMessage = ((tblDatabaseEmailMessageDataTable)(this.Table)); }

            public int lngPKDatabaseEmailMessage {
                get {
                    try { return ((int)(this[this.tabletblDatabaseEmailMessage.lngPKDatabaseEmailMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKDatabaseEmailMessage' in table 'tblDatabaseEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblDatabaseEmailMessage.lngPKDatabaseEmailMessageColumn] = value; }
            }

            public int lngFKEmailMessage {
                get {
                    try { return ((int)(this[this.tabletblDatabaseEmailMessage.lngFKEmailMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmailMessage' in table 'tblDatabaseEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblDatabaseEmailMessage.lngFKEmailMessageColumn] = value; }
            }

            public int lngenmRecipient {
                get {
                    try { return ((int)(this[this.tabletblDatabaseEmailMessage.lngenmRecipientColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRecipient' in table 'tblDatabaseEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblDatabaseEmailMessage.lngenmRecipientColumn] = value; }
            }

            public int lngenmFeatureAction {
                get {
                    try { return ((int)(this[this.tabletblDatabaseEmailMessage.lngenmFeatureActionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmFeatureAction' in table 'tblDatabaseEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblDatabaseEmailMessage.lngenmFeatureActionColumn] = value; }
            }
        }
    }
}
