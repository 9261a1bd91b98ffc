// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPaymentSource : global::System.Data.DataSet {
        private tblPaymentSourceDataTable tabletblPaymentSource;

        public dstPaymentSource() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPaymentSourceDataTable tblPaymentSource { get { return this.tabletblPaymentSource; } }

        public override global::System.Data.DataSet Clone() {
            dstPaymentSource cln = ((dstPaymentSource)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPaymentSource = ((tblPaymentSourceDataTable)(base.Tables["tblPaymentSource"]));
            if ((this.tabletblPaymentSource != null)) {
                this.tabletblPaymentSource.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPaymentSource";
            this.tabletblPaymentSource = new tblPaymentSourceDataTable();
            base.Tables.Add(this.tabletblPaymentSource);
        }

        public partial class tblPaymentSourceDataTable : global::System.Data.TypedTableBase<tblPaymentSourceRow> {
            private global::System.Data.DataColumn columnlngPKPaymentSource;
            private global::System.Data.DataColumn columnstrPaymentSource;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnstrNESTPaymentSourceReference;
            private global::System.Data.DataColumn columnlngWPKPaymentSource;
            private global::System.Data.DataColumn columnlngWFKCompany;
            private global::System.Data.DataColumn columnlngenmPortalStatus;

            public tblPaymentSourceDataTable() {
                this.TableName = "tblPaymentSource";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPaymentSourceColumn { get { return this.columnlngPKPaymentSource; } }
            public global::System.Data.DataColumn strPaymentSourceColumn { get { return this.columnstrPaymentSource; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn strNESTPaymentSourceReferenceColumn { get { return this.columnstrNESTPaymentSourceReference; } }
            public global::System.Data.DataColumn lngWPKPaymentSourceColumn { get { return this.columnlngWPKPaymentSource; } }
            public global::System.Data.DataColumn lngWFKCompanyColumn { get { return this.columnlngWFKCompany; } }
            public global::System.Data.DataColumn lngenmPortalStatusColumn { get { return this.columnlngenmPortalStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPaymentSourceRow this[int index] { get { return ((tblPaymentSourceRow)(this.Rows[index])); } }

            public void AddtblPaymentSourceRow(tblPaymentSourceRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPaymentSourceDataTable cln = ((tblPaymentSourceDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPaymentSourceDataTable(); }

            internal void InitVars() {
                this.columnlngPKPaymentSource = base.Columns["lngPKPaymentSource"];
                this.columnstrPaymentSource = base.Columns["strPaymentSource"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnstrNESTPaymentSourceReference = base.Columns["strNESTPaymentSourceReference"];
                this.columnlngWPKPaymentSource = base.Columns["lngWPKPaymentSource"];
                this.columnlngWFKCompany = base.Columns["lngWFKCompany"];
                this.columnlngenmPortalStatus = base.Columns["lngenmPortalStatus"];
            }

            private void InitClass() {
                this.columnlngPKPaymentSource = new global::System.Data.DataColumn("lngPKPaymentSource", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPaymentSource);
                this.columnstrPaymentSource = new global::System.Data.DataColumn("strPaymentSource", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPaymentSource);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnstrNESTPaymentSourceReference = new global::System.Data.DataColumn("strNESTPaymentSourceReference", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNESTPaymentSourceReference);
                this.columnlngWPKPaymentSource = new global::System.Data.DataColumn("lngWPKPaymentSource", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKPaymentSource);
                this.columnlngWFKCompany = new global::System.Data.DataColumn("lngWFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWFKCompany);
                this.columnlngenmPortalStatus = new global::System.Data.DataColumn("lngenmPortalStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalStatus);
            }

            public tblPaymentSourceRow NewtblPaymentSourceRow() { return ((tblPaymentSourceRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPaymentSourceRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPaymentSourceRow); }
        }

        public partial class tblPaymentSourceRow : global::System.Data.DataRow {
            private tblPaymentSourceDataTable tabletblPaymentSource;

            internal tblPaymentSourceRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPaymentSource = ((tblPaymentSourceDataTable)(this.Table)); }

            public int lngPKPaymentSource {
                get {
                    try { return ((int)(this[this.tabletblPaymentSource.lngPKPaymentSourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPaymentSource' in table 'tblPaymentSource' is DBNull.", e); }
                }
                set { this[this.tabletblPaymentSource.lngPKPaymentSourceColumn] = value; }
            }

            public string strPaymentSource {
                get {
                    try { return ((string)(this[this.tabletblPaymentSource.strPaymentSourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPaymentSource' in table 'tblPaymentSource' is DBNull.", e); }
                }
                set { this[this.tabletblPaymentSource.strPaymentSourceColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblPaymentSource.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblPaymentSource' is DBNull.", e); }
                }
                set { this[this.tabletblPaymentSource.lngFKCompanyColumn] = value; }
            }

            public string strNESTPaymentSourceReference {
                get {
                    try { return ((string)(this[this.tabletblPaymentSource.strNESTPaymentSourceReferenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNESTPaymentSourceReference' in table 'tblPaymentSource' is DBNull.", e); }
                }
                set { this[this.tabletblPaymentSource.strNESTPaymentSourceReferenceColumn] = value; }
            }

            public long lngWPKPaymentSource {
                get {
                    try { return ((long)(this[this.tabletblPaymentSource.lngWPKPaymentSourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKPaymentSource' in table 'tblPaymentSource' is DBNull.", e); }
                }
                set { this[this.tabletblPaymentSource.lngWPKPaymentSourceColumn] = value; }
            }

            public int lngWFKCompany {
                get {
                    try { return ((int)(this[this.tabletblPaymentSource.lngWFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKCompany' in table 'tblPaymentSource' is DBNull.", e); }
                }
                set { this[this.tabletblPaymentSource.lngWFKCompanyColumn] = value; }
            }

            public int lngenmPortalStatus {
                get {
                    try { return ((int)(this[this.tabletblPaymentSource.lngenmPortalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalStatus' in table 'tblPaymentSource' is DBNull.", e); }
                }
                set { this[this.tabletblPaymentSource.lngenmPortalStatusColumn] = value; }
            }
        }
    }
}
