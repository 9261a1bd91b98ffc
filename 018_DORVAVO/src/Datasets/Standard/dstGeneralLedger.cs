// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstGeneralLedger : global::System.Data.DataSet {
        private tblGeneralLedgerDataTable tabletblGeneralLedger;

        public dstGeneralLedger() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblGeneralLedgerDataTable tblGeneralLedger { get { return this.tabletblGeneralLedger; } }

        public override global::System.Data.DataSet Clone() {
            dstGeneralLedger cln = ((dstGeneralLedger)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblGeneralLedger = ((tblGeneralLedgerDataTable)(base.Tables["tblGeneralLedger"]));
            if ((this.tabletblGeneralLedger != null)) {
                this.tabletblGeneralLedger.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstGeneralLedger";
            this.tabletblGeneralLedger = new tblGeneralLedgerDataTable();
            base.Tables.Add(this.tabletblGeneralLedger);
        }

        public partial class tblGeneralLedgerDataTable : global::System.Data.TypedTableBase<tblGeneralLedgerRow> {
            private global::System.Data.DataColumn columnlngPKGeneralLedger;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnstrGLCode;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrGLDescription;

            public tblGeneralLedgerDataTable() {
                this.TableName = "tblGeneralLedger";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKGeneralLedgerColumn { get { return this.columnlngPKGeneralLedger; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn strGLCodeColumn { get { return this.columnstrGLCode; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strGLDescriptionColumn { get { return this.columnstrGLDescription; } }

            public int Count { get { return this.Rows.Count; } }

            public tblGeneralLedgerRow this[int index] { get { return ((tblGeneralLedgerRow)(this.Rows[index])); } }

            public void AddtblGeneralLedgerRow(tblGeneralLedgerRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblGeneralLedgerDataTable cln = ((tblGeneralLedgerDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblGeneralLedgerDataTable(); }

            internal void InitVars() {
                this.columnlngPKGeneralLedger = base.Columns["lngPKGeneralLedger"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnstrGLCode = base.Columns["strGLCode"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrGLDescription = base.Columns["strGLDescription"];
            }

            private void InitClass() {
                this.columnlngPKGeneralLedger = new global::System.Data.DataColumn("lngPKGeneralLedger", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKGeneralLedger);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnstrGLCode = new global::System.Data.DataColumn("strGLCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrGLCode);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrGLDescription = new global::System.Data.DataColumn("strGLDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrGLDescription);
            }

            public tblGeneralLedgerRow NewtblGeneralLedgerRow() { return ((tblGeneralLedgerRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblGeneralLedgerRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblGeneralLedgerRow); }
        }

        public partial class tblGeneralLedgerRow : global::System.Data.DataRow {
            private tblGeneralLedgerDataTable tabletblGeneralLedger;

            internal tblGeneralLedgerRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblGeneralLedger = ((tblGeneralLedgerDataTable)(this.Table)); }

            public int lngPKGeneralLedger {
                get {
                    try { return ((int)(this[this.tabletblGeneralLedger.lngPKGeneralLedgerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKGeneralLedger' in table 'tblGeneralLedger' is DBNull.", e); }
                }
                set { this[this.tabletblGeneralLedger.lngPKGeneralLedgerColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblGeneralLedger.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblGeneralLedger' is DBNull.", e); }
                }
                set { this[this.tabletblGeneralLedger.lngFKCompanyColumn] = value; }
            }

            public string strGLCode {
                get {
                    try { return ((string)(this[this.tabletblGeneralLedger.strGLCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strGLCode' in table 'tblGeneralLedger' is DBNull.", e); }
                }
                set { this[this.tabletblGeneralLedger.strGLCodeColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblGeneralLedger.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblGeneralLedger' is DBNull.", e); }
                }
                set { this[this.tabletblGeneralLedger.blnModifiableColumn] = value; }
            }

            public string strGLDescription {
                get {
                    try { return ((string)(this[this.tabletblGeneralLedger.strGLDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strGLDescription' in table 'tblGeneralLedger' is DBNull.", e); }
                }
                set { this[this.tabletblGeneralLedger.strGLDescriptionColumn] = value; }
            }
        }
    }
}
