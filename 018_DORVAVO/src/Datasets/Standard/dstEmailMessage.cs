// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmailMessage : global::System.Data.DataSet {
        private tblEmailMessageDataTable tabletblEmailMessage;

        public dstEmailMessage() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmailMessageDataTable tblEmailMessage { get { return this.tabletblEmailMessage; } }

        public override global::System.Data.DataSet Clone() {
            dstEmailMessage cln = ((dstEmailMessage)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmailMessage = ((tblEmailMessageDataTable)(base.Tables["tblEmailMessage"]));
            if ((this.tabletblEmailMessage != null)) {
                this.tabletblEmailMessage.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmailMessage";
            this.tabletblEmailMessage = new tblEmailMessageDataTable();
            base.Tables.Add(this.tabletblEmailMessage);
        }

        public partial class tblEmailMessageDataTable : global::System.Data.TypedTableBase<tblEmailMessageRow> {
            private global::System.Data.DataColumn columnlngPKEmailMessage;
            private global::System.Data.DataColumn columnstrSubject;
            private global::System.Data.DataColumn columnstrMessage;
            private global::System.Data.DataColumn columnstrName;

            public tblEmailMessageDataTable() {
                this.TableName = "tblEmailMessage";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmailMessageColumn { get { return this.columnlngPKEmailMessage; } }
            public global::System.Data.DataColumn strSubjectColumn { get { return this.columnstrSubject; } }
            public global::System.Data.DataColumn strMessageColumn { get { return this.columnstrMessage; } }
            public global::System.Data.DataColumn strNameColumn { get { return this.columnstrName; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmailMessageRow this[int index] { get { return ((tblEmailMessageRow)(this.Rows[index])); } }

            public void AddtblEmailMessageRow(tblEmailMessageRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmailMessageDataTable cln = ((tblEmailMessageDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmailMessageDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmailMessage = base.Columns["lngPKEmailMessage"];
                this.columnstrSubject = base.Columns["strSubject"];
                this.columnstrMessage = base.Columns["strMessage"];
                this.columnstrName = base.Columns["strName"];
            }

            private void InitClass() {
                this.columnlngPKEmailMessage = new global::System.Data.DataColumn("lngPKEmailMessage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmailMessage);
                this.columnstrSubject = new global::System.Data.DataColumn("strSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSubject);
                this.columnstrMessage = new global::System.Data.DataColumn("strMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrMessage);
                this.columnstrName = new global::System.Data.DataColumn("strName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrName);
            }

            public tblEmailMessageRow NewtblEmailMessageRow() { return ((tblEmailMessageRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmailMessageRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmailMessageRow); }
        }

        public partial class tblEmailMessageRow : global::System.Data.DataRow {
            private tblEmailMessageDataTable tabletblEmailMessage;

            internal tblEmailMessageRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmailMessage = ((tblEmailMessageDataTable)(this.Table)); }

            public int lngPKEmailMessage {
                get {
                    try { return ((int)(this[this.tabletblEmailMessage.lngPKEmailMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmailMessage' in table 'tblEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblEmailMessage.lngPKEmailMessageColumn] = value; }
            }

            public string strSubject {
                get {
                    try { return ((string)(this[this.tabletblEmailMessage.strSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSubject' in table 'tblEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblEmailMessage.strSubjectColumn] = value; }
            }

            public string strMessage {
                get {
                    try { return ((string)(this[this.tabletblEmailMessage.strMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMessage' in table 'tblEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblEmailMessage.strMessageColumn] = value; }
            }

            public string strName {
                get {
                    try { return ((string)(this[this.tabletblEmailMessage.strNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strName' in table 'tblEmailMessage' is DBNull.", e); }
                }
                set { this[this.tabletblEmailMessage.strNameColumn] = value; }
            }
        }
    }
}
