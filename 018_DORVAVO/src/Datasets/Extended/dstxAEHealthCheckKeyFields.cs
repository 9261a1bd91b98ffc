// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxAEHealthCheckKeyFields : global::System.Data.DataSet {
        private spxSelectAEHealthCheckKeyFieldsDataTable tablespxSelectAEHealthCheckKeyFields;

        public dstxAEHealthCheckKeyFields() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectAEHealthCheckKeyFieldsDataTable spxSelectAEHealthCheckKeyFields { get { return this.tablespxSelectAEHealthCheckKeyFields; } }

        public override global::System.Data.DataSet Clone() {
            dstxAEHealthCheckKeyFields cln = ((dstxAEHealthCheckKeyFields)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectAEHealthCheckKeyFields = ((spxSelectAEHealthCheckKeyFieldsDataTable)(base.Tables["spxSelectAEHealthCheckKeyFields"]));
            if ((this.tablespxSelectAEHealthCheckKeyFields != null)) {
                this.tablespxSelectAEHealthCheckKeyFields.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxAEHealthCheckKeyFields";
            this.tablespxSelectAEHealthCheckKeyFields = new spxSelectAEHealthCheckKeyFieldsDataTable();
            base.Tables.Add(this.tablespxSelectAEHealthCheckKeyFields);
        }

        public partial class spxSelectAEHealthCheckKeyFieldsDataTable : global::System.Data.TypedTableBase<spxSelectAEHealthCheckKeyFieldsRow> {
            private global::System.Data.DataColumn columnstrClientNumber;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnlngpkcompany;

            public spxSelectAEHealthCheckKeyFieldsDataTable() {
                this.TableName = "spxSelectAEHealthCheckKeyFields";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strClientNumberColumn { get { return this.columnstrClientNumber; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn lngpkcompanyColumn { get { return this.columnlngpkcompany; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectAEHealthCheckKeyFieldsRow this[int index] { get { return ((spxSelectAEHealthCheckKeyFieldsRow)(this.Rows[index])); } }

            public void AddspxSelectAEHealthCheckKeyFieldsRow(spxSelectAEHealthCheckKeyFieldsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectAEHealthCheckKeyFieldsDataTable cln = ((spxSelectAEHealthCheckKeyFieldsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectAEHealthCheckKeyFieldsDataTable(); }

            internal void InitVars() {
                this.columnstrClientNumber = base.Columns["strClientNumber"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnlngpkcompany = base.Columns["lngpkcompany"];
            }

            private void InitClass() {
                this.columnstrClientNumber = new global::System.Data.DataColumn("strClientNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrClientNumber);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnlngpkcompany = new global::System.Data.DataColumn("lngpkcompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngpkcompany);
            }

            public spxSelectAEHealthCheckKeyFieldsRow NewspxSelectAEHealthCheckKeyFieldsRow() { return ((spxSelectAEHealthCheckKeyFieldsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectAEHealthCheckKeyFieldsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectAEHealthCheckKeyFieldsRow); }
        }

        public partial class spxSelectAEHealthCheckKeyFieldsRow : global::System.Data.DataRow {
            private spxSelectAEHealthCheckKeyFieldsDataTable tablespxSelectAEHealthCheckKeyFields;

            internal spxSelectAEHealthCheckKeyFieldsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectAEHealthCheckKeyFields = ((spxSelectAEHealthCheckKeyFieldsDataTable)(this.Table)); }

            public string strClientNumber {
                get {
                    try { return ((string)(this[this.tablespxSelectAEHealthCheckKeyFields.strClientNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strClientNumber' in table 'spxSelectAEHealthCheckKeyFields' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAEHealthCheckKeyFields.strClientNumberColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablespxSelectAEHealthCheckKeyFields.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'spxSelectAEHealthCheckKeyFields' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAEHealthCheckKeyFields.strCompanyNameColumn] = value; }
            }

            public int lngpkcompany {
                get {
                    try { return ((int)(this[this.tablespxSelectAEHealthCheckKeyFields.lngpkcompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngpkcompany' in table 'spxSelectAEHealthCheckKeyFields' is DBNull.", e); }
                }
                set { this[this.tablespxSelectAEHealthCheckKeyFields.lngpkcompanyColumn] = value; }
            }
        }
    }
}
