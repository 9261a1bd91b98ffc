// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstReportMessage : global::System.Data.DataSet {
        private tblReportMessageDataTable tabletblReportMessage;

        public dstReportMessage() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblReportMessageDataTable tblReportMessage { get { return this.tabletblReportMessage; } }

        public override global::System.Data.DataSet Clone() {
            dstReportMessage cln = ((dstReportMessage)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblReportMessage = ((tblReportMessageDataTable)(base.Tables["tblReportMessage"]));
            if ((this.tabletblReportMessage != null)) {
                this.tabletblReportMessage.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstReportMessage";
            this.tabletblReportMessage = new tblReportMessageDataTable();
            base.Tables.Add(this.tabletblReportMessage);
        }

        public partial class tblReportMessageDataTable : global::System.Data.TypedTableBase<tblReportMessageRow> {
            private global::System.Data.DataColumn columnlngPKReportMessage;
            private global::System.Data.DataColumn columnlngMessageTypeEnum;
            private global::System.Data.DataColumn columnstrMessageName;
            private global::System.Data.DataColumn columnstrMessageWithPlaceHolders;

            public tblReportMessageDataTable() {
                this.TableName = "tblReportMessage";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKReportMessageColumn { get { return this.columnlngPKReportMessage; } }
            public global::System.Data.DataColumn lngMessageTypeEnumColumn { get { return this.columnlngMessageTypeEnum; } }
            public global::System.Data.DataColumn strMessageNameColumn { get { return this.columnstrMessageName; } }
            public global::System.Data.DataColumn strMessageWithPlaceHoldersColumn { get { return this.columnstrMessageWithPlaceHolders; } }

            public int Count { get { return this.Rows.Count; } }

            public tblReportMessageRow this[int index] { get { return ((tblReportMessageRow)(this.Rows[index])); } }

            public void AddtblReportMessageRow(tblReportMessageRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblReportMessageDataTable cln = ((tblReportMessageDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblReportMessageDataTable(); }

            internal void InitVars() {
                this.columnlngPKReportMessage = base.Columns["lngPKReportMessage"];
                this.columnlngMessageTypeEnum = base.Columns["lngMessageTypeEnum"];
                this.columnstrMessageName = base.Columns["strMessageName"];
                this.columnstrMessageWithPlaceHolders = base.Columns["strMessageWithPlaceHolders"];
            }

            private void InitClass() {
                this.columnlngPKReportMessage = new global::System.Data.DataColumn("lngPKReportMessage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKReportMessage);
                this.columnlngMessageTypeEnum = new global::System.Data.DataColumn("lngMessageTypeEnum", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMessageTypeEnum);
                this.columnstrMessageName = new global::System.Data.DataColumn("strMessageName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrMessageName);
                this.columnstrMessageWithPlaceHolders = new global::System.Data.DataColumn("strMessageWithPlaceHolders", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrMessageWithPlaceHolders);
            }

            public tblReportMessageRow NewtblReportMessageRow() { return ((tblReportMessageRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblReportMessageRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblReportMessageRow); }
        }

        public partial class tblReportMessageRow : global::System.Data.DataRow {
            private tblReportMessageDataTable tabletblReportMessage;

            internal tblReportMessageRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblReportMessage = ((tblReportMessageDataTable)(this.Table)); }

            public int lngPKReportMessage {
                get {
                    try { return ((int)(this[this.tabletblReportMessage.lngPKReportMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKReportMessage' in table 'tblReportMessage' is DBNull.", e); }
                }
                set { this[this.tabletblReportMessage.lngPKReportMessageColumn] = value; }
            }

            public int lngMessageTypeEnum {
                get {
                    try { return ((int)(this[this.tabletblReportMessage.lngMessageTypeEnumColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMessageTypeEnum' in table 'tblReportMessage' is DBNull.", e); }
                }
                set { this[this.tabletblReportMessage.lngMessageTypeEnumColumn] = value; }
            }

            public string strMessageName {
                get {
                    try { return ((string)(this[this.tabletblReportMessage.strMessageNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMessageName' in table 'tblReportMessage' is DBNull.", e); }
                }
                set { this[this.tabletblReportMessage.strMessageNameColumn] = value; }
            }

            public string strMessageWithPlaceHolders {
                get {
                    try { return ((string)(this[this.tabletblReportMessage.strMessageWithPlaceHoldersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMessageWithPlaceHolders' in table 'tblReportMessage' is DBNull.", e); }
                }
                set { this[this.tabletblReportMessage.strMessageWithPlaceHoldersColumn] = value; }
            }
        }
    }
}
