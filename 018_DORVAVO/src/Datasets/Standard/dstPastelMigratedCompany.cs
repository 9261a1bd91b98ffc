// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPastelMigratedCompany : global::System.Data.DataSet {
        private tblPastelMigratedCompanyDataTable tabletblPastelMigratedCompany;

        public dstPastelMigratedCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPastelMigratedCompanyDataTable tblPastelMigratedCompany { get { return this.tabletblPastelMigratedCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstPastelMigratedCompany cln = ((dstPastelMigratedCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPastelMigratedCompany = ((tblPastelMigratedCompanyDataTable)(base.Tables["tblPastelMigratedCompany"]));
            if ((this.tabletblPastelMigratedCompany != null)) {
                this.tabletblPastelMigratedCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPastelMigratedCompany";
            this.tabletblPastelMigratedCompany = new tblPastelMigratedCompanyDataTable();
            base.Tables.Add(this.tabletblPastelMigratedCompany);
        }

        public partial class tblPastelMigratedCompanyDataTable : global::System.Data.TypedTableBase<tblPastelMigratedCompanyRow> {
            private global::System.Data.DataColumn columnlngPKPastelMigratedCompany;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrAccountsOfficeRef;
            private global::System.Data.DataColumn columnstrTaxDistrictNo;
            private global::System.Data.DataColumn columnstrPAYESchemeRef;

            public tblPastelMigratedCompanyDataTable() {
                this.TableName = "tblPastelMigratedCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPastelMigratedCompanyColumn { get { return this.columnlngPKPastelMigratedCompany; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strAccountsOfficeRefColumn { get { return this.columnstrAccountsOfficeRef; } }
            public global::System.Data.DataColumn strTaxDistrictNoColumn { get { return this.columnstrTaxDistrictNo; } }
            public global::System.Data.DataColumn strPAYESchemeRefColumn { get { return this.columnstrPAYESchemeRef; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPastelMigratedCompanyRow this[int index] { get { return ((tblPastelMigratedCompanyRow)(this.Rows[index])); } }

            public void AddtblPastelMigratedCompanyRow(tblPastelMigratedCompanyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPastelMigratedCompanyDataTable cln = ((tblPastelMigratedCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPastelMigratedCompanyDataTable(); }

            internal void InitVars() {
                this.columnlngPKPastelMigratedCompany = base.Columns["lngPKPastelMigratedCompany"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrAccountsOfficeRef = base.Columns["strAccountsOfficeRef"];
                this.columnstrTaxDistrictNo = base.Columns["strTaxDistrictNo"];
                this.columnstrPAYESchemeRef = base.Columns["strPAYESchemeRef"];
            }

            private void InitClass() {
                this.columnlngPKPastelMigratedCompany = new global::System.Data.DataColumn("lngPKPastelMigratedCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPastelMigratedCompany);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrAccountsOfficeRef = new global::System.Data.DataColumn("strAccountsOfficeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAccountsOfficeRef);
                this.columnstrTaxDistrictNo = new global::System.Data.DataColumn("strTaxDistrictNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxDistrictNo);
                this.columnstrPAYESchemeRef = new global::System.Data.DataColumn("strPAYESchemeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPAYESchemeRef);
            }

            public tblPastelMigratedCompanyRow NewtblPastelMigratedCompanyRow() { return ((tblPastelMigratedCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPastelMigratedCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPastelMigratedCompanyRow); }
        }

        public partial class tblPastelMigratedCompanyRow : global::System.Data.DataRow {
            private tblPastelMigratedCompanyDataTable tabletblPastelMigratedCompany;

            internal tblPastelMigratedCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPastelMigratedCompany = ((tblPastelMigratedCompanyDataTable)(this.Table)); }

            public int lngPKPastelMigratedCompany {
                get {
                    try { return ((int)(this[this.tabletblPastelMigratedCompany.lngPKPastelMigratedCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPastelMigratedCompany' in table 'tblPastelMigratedCompany' is DBNull.", e); }
                }
                set { this[this.tabletblPastelMigratedCompany.lngPKPastelMigratedCompanyColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblPastelMigratedCompany.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblPastelMigratedCompany' is DBNull.", e); }
                }
                set { this[this.tabletblPastelMigratedCompany.lngFKCompanyColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tabletblPastelMigratedCompany.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'tblPastelMigratedCompany' is DBNull.", e); }
                }
                set { this[this.tabletblPastelMigratedCompany.strCompanyNameColumn] = value; }
            }

            public string strAccountsOfficeRef {
                get {
                    try { return ((string)(this[this.tabletblPastelMigratedCompany.strAccountsOfficeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAccountsOfficeRef' in table 'tblPastelMigratedCompany' is DBNull.", e); }
                }
                set { this[this.tabletblPastelMigratedCompany.strAccountsOfficeRefColumn] = value; }
            }

            public string strTaxDistrictNo {
                get {
                    try { return ((string)(this[this.tabletblPastelMigratedCompany.strTaxDistrictNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxDistrictNo' in table 'tblPastelMigratedCompany' is DBNull.", e); }
                }
                set { this[this.tabletblPastelMigratedCompany.strTaxDistrictNoColumn] = value; }
            }

            public string strPAYESchemeRef {
                get {
                    try { return ((string)(this[this.tabletblPastelMigratedCompany.strPAYESchemeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPAYESchemeRef' in table 'tblPastelMigratedCompany' is DBNull.", e); }
                }
                set { this[this.tabletblPastelMigratedCompany.strPAYESchemeRefColumn] = value; }
            }
        }
    }
}
