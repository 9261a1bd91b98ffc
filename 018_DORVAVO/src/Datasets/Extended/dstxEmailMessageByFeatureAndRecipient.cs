// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxEmailMessageByFeatureAndRecipient : global::System.Data.DataSet {
        private spxSelectEmailMessageByFeatureAndRecipientDataTable tablespxSelectEmailMessageByFeatureAndRecipient;

        public dstxEmailMessageByFeatureAndRecipient() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectEmailMessageByFeatureAndRecipientDataTable spxSelectEmailMessageByFeatureAndRecipient { get { return this.tablespxSelectEmailMessageByFeatureAndRecipient; } }

        public override global::System.Data.DataSet Clone() {
            dstxEmailMessageByFeatureAndRecipient cln = ((dstxEmailMessageByFeatureAndRecipient)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectEmailMessageByFeatureAndRecipient = ((spxSelectEmailMessageByFeatureAndRecipientDataTable)(base.Tables["spxSelectEmailMessageByFeatureAndRecipient"]));
            if ((this.tablespxSelectEmailMessageByFeatureAndRecipient != null)) {
                this.tablespxSelectEmailMessageByFeatureAndRecipient.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxEmailMessageByFeatureAndRecipient";
            this.tablespxSelectEmailMessageByFeatureAndRecipient = new spxSelectEmailMessageByFeatureAndRecipientDataTable();
            base.Tables.Add(this.tablespxSelectEmailMessageByFeatureAndRecipient);
        }

        public partial class spxSelectEmailMessageByFeatureAndRecipientDataTable : global::System.Data.TypedTableBase<spxSelectEmailMessageByFeatureAndRecipientRow> {
            private global::System.Data.DataColumn columnstrSubject;
            private global::System.Data.DataColumn columnstrMessage;

            public spxSelectEmailMessageByFeatureAndRecipientDataTable() {
                this.TableName = "spxSelectEmailMessageByFeatureAndRecipient";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strSubjectColumn { get { return this.columnstrSubject; } }
            public global::System.Data.DataColumn strMessageColumn { get { return this.columnstrMessage; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectEmailMessageByFeatureAndRecipientRow this[int index] { get { return ((spxSelectEmailMessageByFeatureAndRecipientRow)(this.Rows[index])); } }

            public void AddspxSelectEmailMessageByFeatureAndRecipientRow(spxSelectEmailMessageByFeatureAndRecipientRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectEmailMessageByFeatureAndRecipientDataTable cln = ((spxSelectEmailMessageByFeatureAndRecipientDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectEmailMessageByFeatureAndRecipientDataTable(); }

            internal void InitVars() {
                this.columnstrSubject = base.Columns["strSubject"];
                this.columnstrMessage = base.Columns["strMessage"];
            }

            private void InitClass() {
                this.columnstrSubject = new global::System.Data.DataColumn("strSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSubject);
                this.columnstrMessage = new global::System.Data.DataColumn("strMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrMessage);
            }

            public spxSelectEmailMessageByFeatureAndRecipientRow NewspxSelectEmailMessageByFeatureAndRecipientRow() { return ((spxSelectEmailMessageByFeatureAndRecipientRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectEmailMessageByFeatureAndRecipientRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectEmailMessageByFeatureAndRecipientRow); }
        }

        public partial class spxSelectEmailMessageByFeatureAndRecipientRow : global::System.Data.DataRow {
            private spxSelectEmailMessageByFeatureAndRecipientDataTable tablespxSelectEmailMessageByFeatureAndRecipient;

            internal spxSelectEmailMessageByFeatureAndRecipientRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectEmailMessageByFeatureAndRecipient = ((spxSelectEmailMessageByFeatureAndRecipientDataTable)(this.Table)); }

            public string strSubject {
                get {
                    try { return ((string)(this[this.tablespxSelectEmailMessageByFeatureAndRecipient.strSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSubject' in table 'spxSelectEmailMessageByFeatureAndRecipient' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmailMessageByFeatureAndRecipient.strSubjectColumn] = value; }
            }

            public string strMessage {
                get {
                    try { return ((string)(this[this.tablespxSelectEmailMessageByFeatureAndRecipient.strMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMessage' in table 'spxSelectEmailMessageByFeatureAndRecipient' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmailMessageByFeatureAndRecipient.strMessageColumn] = value; }
            }
        }
    }
}
