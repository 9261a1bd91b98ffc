// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyEmailMessage : global::System.Data.DataSet {
        private tblCompanyEmailMessageDataTable tabletblCompanyEmailMessage;

        public dstCompanyEmailMessage() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyEmailMessageDataTable tblCompanyEmailMessage { get { return this.tabletblCompanyEmailMessage; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyEmailMessage cln = ((dstCompanyEmailMessage)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyEmailMessage = ((tblCompanyEmailMessageDataTable)(base.Tables["tblCompanyEmailMessage"]));
            if ((this.tabletblCompanyEmailMessage != null)) {
                this.tabletblCompanyEmailMessage.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyEmailMessage";
            this.tabletblCompanyEmailMessage = new tblCompanyEmailMessageDataTable();
            base.Tables.Add(this.tabletblCompanyEmailMessage);
        }

        public partial class tblCompanyEmailMessageDataTable : global::System.Data.TypedTableBase<tblCompanyEmailMessageRow> {
            private global::System.Data.DataColumn columnlngPKCompanyEmailMessage;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKEmailMessage;
            private global::System.Data.DataColumn columnlngenmRecipient;
            private global::System.Data.DataColumn columnlngenmFeatureAction;

            public tblCompanyEmailMessageDataTable() {
                this.TableName = "tblCompanyEmailMessage";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyEmailMessageColumn { get { return this.columnlngPKCompanyEmailMessage; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKEmailMessageColumn { get { return this.columnlngFKEmailMessage; } }
            public global::System.Data.DataColumn lngenmRecipientColumn { get { return this.columnlngenmRecipient; } }
            public global::System.Data.DataColumn lngenmFeatureActionColumn { get { return this.columnlngenmFeatureAction; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyEmailMessageRow this[int index] { get { return ((tblCompanyEmailMessageRow)(this.Rows[index])); } }

            public void AddtblCompanyEmailMessageRow(tblCompanyEmailMessageRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyEmailMessageDataTable cln = ((tblCompanyEmailMessageDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyEmailMessageDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyEmailMessage = base.Columns["lngPKCompanyEmailMessage"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKEmailMessage = base.Columns["lngFKEmailMessage"];
                this.columnlngenmRecipient = base.Columns["lngenmRecipient"];
                this.columnlngenmFeatureAction = base.Columns["lngenmFeatureAction"];
            }

            private void InitClass() {
                this.columnlngPKCompanyEmailMessage = new global::System.Data.DataColumn("lngPKCompanyEmailMessage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyEmailMessage);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKEmailMessage = new global::System.Data.DataColumn("lngFKEmailMessage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmailMessage);
                this.columnlngenmRecipient = new global::System.Data.DataColumn("lngenmRecipient", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRecipient);
                this.columnlngenmFeatureAction = new global::System.Data.DataColumn("lngenmFeatureAction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmFeatureAction);
            }

            public tblCompanyEmailMessageRow NewtblCompanyEmailMessageRow() { return ((tblCompanyEmailMessageRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyEmailMessageRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyEmailMessageRow); }
        }

        public partial class tblCompanyEmailMessageRow : global::System.Data.DataRow {
            private tblCompanyEmailMessageDataTable tabletblCompanyEmailMessage;

            internal tblCompanyEmailMessageRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyEmailMessage = ((tblCompanyEmailMessageDataTable)(this.Table)); }

            public int lngPKCompanyEmailMessage {
                get {
                    try { return ((int)(this[this.tabletblCompanyEmailMessage.lngPKCompanyEmailMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyEmailMessage' in table 'tblCompanyEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyEmailMessage.lngPKCompanyEmailMessageColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyEmailMessage.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyEmailMessage.lngFKCompanyColumn] = value; }
            }

            public int lngFKEmailMessage {
                get {
                    try { return ((int)(this[this.tabletblCompanyEmailMessage.lngFKEmailMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmailMessage' in table 'tblCompanyEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyEmailMessage.lngFKEmailMessageColumn] = value; }
            }

            public int lngenmRecipient {
                get {
                    try { return ((int)(this[this.tabletblCompanyEmailMessage.lngenmRecipientColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRecipient' in table 'tblCompanyEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyEmailMessage.lngenmRecipientColumn] = value; }
            }

            public int lngenmFeatureAction {
                get {
                    try { return ((int)(this[this.tabletblCompanyEmailMessage.lngenmFeatureActionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmFeatureAction' in table 'tblCompanyEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyEmailMessage.lngenmFeatureActionColumn] = value; }
            }
        }
    }
}
