// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempTaxCodeUplift : global::System.Data.DataSet {
        private tblTempTaxCodeUpliftDataTable tabletblTempTaxCodeUplift;

        public dstTempTaxCodeUplift() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempTaxCodeUpliftDataTable tblTempTaxCodeUplift { get { return this.tabletblTempTaxCodeUplift; } }

        public override global::System.Data.DataSet Clone() {
            dstTempTaxCodeUplift cln = ((dstTempTaxCodeUplift)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempTaxCodeUplift = ((tblTempTaxCodeUpliftDataTable)(base.Tables["tblTempTaxCodeUplift"]));
            if ((this.tabletblTempTaxCodeUplift != null)) {
                this.tabletblTempTaxCodeUplift.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempTaxCodeUplift";
            this.tabletblTempTaxCodeUplift = new tblTempTaxCodeUpliftDataTable();
            base.Tables.Add(this.tabletblTempTaxCodeUplift);
        }

        public partial class tblTempTaxCodeUpliftDataTable : global::System.Data.TypedTableBase<tblTempTaxCodeUpliftRow> {
            private global::System.Data.DataColumn columnlngPKTempTaxCodeUplift;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnstrEmployeeNumber;
            private global::System.Data.DataColumn columnstrEmployeeName;
            private global::System.Data.DataColumn columnstrOldTaxCode;
            private global::System.Data.DataColumn columnstrNewTaxCode;

            public tblTempTaxCodeUpliftDataTable() {
                this.TableName = "tblTempTaxCodeUplift";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempTaxCodeUpliftColumn { get { return this.columnlngPKTempTaxCodeUplift; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn strEmployeeNumberColumn { get { return this.columnstrEmployeeNumber; } }
            public global::System.Data.DataColumn strEmployeeNameColumn { get { return this.columnstrEmployeeName; } }
            public global::System.Data.DataColumn strOldTaxCodeColumn { get { return this.columnstrOldTaxCode; } }
            public global::System.Data.DataColumn strNewTaxCodeColumn { get { return this.columnstrNewTaxCode; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempTaxCodeUpliftRow this[int index] { get { return ((tblTempTaxCodeUpliftRow)(this.Rows[index])); } }

            public void AddtblTempTaxCodeUpliftRow(tblTempTaxCodeUpliftRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempTaxCodeUpliftDataTable cln = ((tblTempTaxCodeUpliftDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempTaxCodeUpliftDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempTaxCodeUplift = base.Columns["lngPKTempTaxCodeUplift"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnstrEmployeeNumber = base.Columns["strEmployeeNumber"];
                this.columnstrEmployeeName = base.Columns["strEmployeeName"];
                this.columnstrOldTaxCode = base.Columns["strOldTaxCode"];
                this.columnstrNewTaxCode = base.Columns["strNewTaxCode"];
            }

            private void InitClass() {
                this.columnlngPKTempTaxCodeUplift = new global::System.Data.DataColumn("lngPKTempTaxCodeUplift", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempTaxCodeUplift);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnstrEmployeeNumber = new global::System.Data.DataColumn("strEmployeeNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeNumber);
                this.columnstrEmployeeName = new global::System.Data.DataColumn("strEmployeeName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeName);
                this.columnstrOldTaxCode = new global::System.Data.DataColumn("strOldTaxCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrOldTaxCode);
                this.columnstrNewTaxCode = new global::System.Data.DataColumn("strNewTaxCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNewTaxCode);
            }

            public tblTempTaxCodeUpliftRow NewtblTempTaxCodeUpliftRow() { return ((tblTempTaxCodeUpliftRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempTaxCodeUpliftRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempTaxCodeUpliftRow); }
        }

        public partial class tblTempTaxCodeUpliftRow : global::System.Data.DataRow {
            private tblTempTaxCodeUpliftDataTable tabletblTempTaxCodeUplift;

            internal tblTempTaxCodeUpliftRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempTaxCodeUplift = ((tblTempTaxCodeUpliftDataTable)(this.Table)); }

            public int lngPKTempTaxCodeUplift {
                get {
                    try { return ((int)(this[this.tabletblTempTaxCodeUplift.lngPKTempTaxCodeUpliftColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempTaxCodeUplift' in table 'tblTempTaxCodeUplift' is DBNull.", e); }
                }
                set { this[this.tabletblTempTaxCodeUplift.lngPKTempTaxCodeUpliftColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblTempTaxCodeUplift.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblTempTaxCodeUplift' is DBNull.", e); }
                }
                set { this[this.tabletblTempTaxCodeUplift.lngFKCompanyColumn] = value; }
            }

            public string strEmployeeNumber {
                get {
                    try { return ((string)(this[this.tabletblTempTaxCodeUplift.strEmployeeNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeNumber' in table 'tblTempTaxCodeUplift' is DBNull.", e); }
                }
                set { this[this.tabletblTempTaxCodeUplift.strEmployeeNumberColumn] = value; }
            }

            public string strEmployeeName {
                get {
                    try { return ((string)(this[this.tabletblTempTaxCodeUplift.strEmployeeNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeName' in table 'tblTempTaxCodeUplift' is DBNull.", e); }
                }
                set { this[this.tabletblTempTaxCodeUplift.strEmployeeNameColumn] = value; }
            }

            public string strOldTaxCode {
                get {
                    try { return ((string)(this[this.tabletblTempTaxCodeUplift.strOldTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOldTaxCode' in table 'tblTempTaxCodeUplift' is DBNull.", e); }
                }
                set { this[this.tabletblTempTaxCodeUplift.strOldTaxCodeColumn] = value; }
            }

            public string strNewTaxCode {
                get {
                    try { return ((string)(this[this.tabletblTempTaxCodeUplift.strNewTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNewTaxCode' in table 'tblTempTaxCodeUplift' is DBNull.", e); }
                }
                set { this[this.tabletblTempTaxCodeUplift.strNewTaxCodeColumn] = value; }
            }
        }
    }
}
