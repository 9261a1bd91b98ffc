// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstBeneficiaryType : global::System.Data.DataSet {
        private tblBeneficiaryTypeDataTable tabletblBeneficiaryType;

        public dstBeneficiaryType() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblBeneficiaryTypeDataTable tblBeneficiaryType { get { return this.tabletblBeneficiaryType; } }

        public override global::System.Data.DataSet Clone() {
            dstBeneficiaryType cln = ((dstBeneficiaryType)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblBeneficiaryType = ((tblBeneficiaryTypeDataTable)(base.Tables["tblBeneficiaryType"]));
            if ((this.tabletblBeneficiaryType != null)) {
                this.tabletblBeneficiaryType.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstBeneficiaryType";
            this.tabletblBeneficiaryType = new tblBeneficiaryTypeDataTable();
            base.Tables.Add(this.tabletblBeneficiaryType);
        }

        public partial class tblBeneficiaryTypeDataTable : global::System.Data.TypedTableBase<tblBeneficiaryTypeRow> {
            private global::System.Data.DataColumn columnlngPKBeneficiaryType;
            private global::System.Data.DataColumn columnstrBeneficiaryType;
            private global::System.Data.DataColumn columnblnPensionSync;

            public tblBeneficiaryTypeDataTable() {
                this.TableName = "tblBeneficiaryType";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKBeneficiaryTypeColumn { get { return this.columnlngPKBeneficiaryType; } }
            public global::System.Data.DataColumn strBeneficiaryTypeColumn { get { return this.columnstrBeneficiaryType; } }
            public global::System.Data.DataColumn blnPensionSyncColumn { get { return this.columnblnPensionSync; } }

            public int Count { get { return this.Rows.Count; } }

            public tblBeneficiaryTypeRow this[int index] { get { return ((tblBeneficiaryTypeRow)(this.Rows[index])); } }

            public void AddtblBeneficiaryTypeRow(tblBeneficiaryTypeRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblBeneficiaryTypeDataTable cln = ((tblBeneficiaryTypeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblBeneficiaryTypeDataTable(); }

            internal void InitVars() {
                this.columnlngPKBeneficiaryType = base.Columns["lngPKBeneficiaryType"];
                this.columnstrBeneficiaryType = base.Columns["strBeneficiaryType"];
                this.columnblnPensionSync = base.Columns["blnPensionSync"];
            }

            private void InitClass() {
                this.columnlngPKBeneficiaryType = new global::System.Data.DataColumn("lngPKBeneficiaryType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBeneficiaryType);
                this.columnstrBeneficiaryType = new global::System.Data.DataColumn("strBeneficiaryType", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryType);
                this.columnblnPensionSync = new global::System.Data.DataColumn("blnPensionSync", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPensionSync);
            }

            public tblBeneficiaryTypeRow NewtblBeneficiaryTypeRow() { return ((tblBeneficiaryTypeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblBeneficiaryTypeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblBeneficiaryTypeRow); }
        }

        public partial class tblBeneficiaryTypeRow : global::System.Data.DataRow {
            private tblBeneficiaryTypeDataTable tabletblBeneficiaryType;

            internal tblBeneficiaryTypeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblBeneficiaryType = ((tblBeneficiaryTypeDataTable)(this.Table)); }

            public int lngPKBeneficiaryType {
                get {
                    try { return ((int)(this[this.tabletblBeneficiaryType.lngPKBeneficiaryTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBeneficiaryType' in table 'tblBeneficiaryType' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiaryType.lngPKBeneficiaryTypeColumn] = value; }
            }

            public string strBeneficiaryType {
                get {
                    try { return ((string)(this[this.tabletblBeneficiaryType.strBeneficiaryTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryType' in table 'tblBeneficiaryType' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiaryType.strBeneficiaryTypeColumn] = value; }
            }

            public bool blnPensionSync {
                get {
                    try { return ((bool)(this[this.tabletblBeneficiaryType.blnPensionSyncColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPensionSync' in table 'tblBeneficiaryType' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiaryType.blnPensionSyncColumn] = value; }
            }
        }
    }
}
