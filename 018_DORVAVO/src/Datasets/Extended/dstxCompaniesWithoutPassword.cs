// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompaniesWithoutPassword : global::System.Data.DataSet {
        private spxSelectCompaniesWithoutPasswordDataTable tablespxSelectCompaniesWithoutPassword;

        public dstxCompaniesWithoutPassword() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectCompaniesWithoutPasswordDataTable spxSelectCompaniesWithoutPassword { get { return this.tablespxSelectCompaniesWithoutPassword; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompaniesWithoutPassword cln = ((dstxCompaniesWithoutPassword)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectCompaniesWithoutPassword = ((spxSelectCompaniesWithoutPasswordDataTable)(base.Tables["spxSelectCompaniesWithoutPassword"]));
            if ((this.tablespxSelectCompaniesWithoutPassword != null)) {
                this.tablespxSelectCompaniesWithoutPassword.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompaniesWithoutPassword";
            this.tablespxSelectCompaniesWithoutPassword = new spxSelectCompaniesWithoutPasswordDataTable();
            base.Tables.Add(this.tablespxSelectCompaniesWithoutPassword);
        }

        public partial class spxSelectCompaniesWithoutPasswordDataTable : global::System.Data.TypedTableBase<spxSelectCompaniesWithoutPasswordRow> {
            private global::System.Data.DataColumn columnlngPKSection;
            private global::System.Data.DataColumn columnlngPKCompany;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrSection;
            private global::System.Data.DataColumn columnstrEmailAddress;

            public spxSelectCompaniesWithoutPasswordDataTable() {
                this.TableName = "spxSelectCompaniesWithoutPassword";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKSectionColumn { get { return this.columnlngPKSection; } }
            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strSectionColumn { get { return this.columnstrSection; } }
            public global::System.Data.DataColumn strEmailAddressColumn { get { return this.columnstrEmailAddress; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectCompaniesWithoutPasswordRow this[int index] { get { return ((spxSelectCompaniesWithoutPasswordRow)(this.Rows[index])); } }

            public void AddspxSelectCompaniesWithoutPasswordRow(spxSelectCompaniesWithoutPasswordRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectCompaniesWithoutPasswordDataTable cln = ((spxSelectCompaniesWithoutPasswordDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectCompaniesWithoutPasswordDataTable(); }

            internal void InitVars() {
                this.columnlngPKSection = base.Columns["lngPKSection"];
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrSection = base.Columns["strSection"];
                this.columnstrEmailAddress = base.Columns["strEmailAddress"];
            }

            private void InitClass() {
                this.columnlngPKSection = new global::System.Data.DataColumn("lngPKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKSection);
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrSection = new global::System.Data.DataColumn("strSection", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSection);
                this.columnstrEmailAddress = new global::System.Data.DataColumn("strEmailAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailAddress);
            }

            public spxSelectCompaniesWithoutPasswordRow NewspxSelectCompaniesWithoutPasswordRow() { return ((spxSelectCompaniesWithoutPasswordRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectCompaniesWithoutPasswordRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectCompaniesWithoutPasswordRow); }
        }

        public partial class spxSelectCompaniesWithoutPasswordRow : global::System.Data.DataRow {
            private spxSelectCompaniesWithoutPasswordDataTable tablespxSelectCompaniesWithoutPassword;

            internal spxSelectCompaniesWithoutPasswordRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectCompaniesWithoutPassword = ((spxSelectCompaniesWithoutPasswordDataTable)(this.Table)); }

            public int lngPKSection {
                get {
                    try { return ((int)(this[this.tablespxSelectCompaniesWithoutPassword.lngPKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKSection' in table 'spxSelectCompaniesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompaniesWithoutPassword.lngPKSectionColumn] = value; }
            }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablespxSelectCompaniesWithoutPassword.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'spxSelectCompaniesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompaniesWithoutPassword.lngPKCompanyColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablespxSelectCompaniesWithoutPassword.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'spxSelectCompaniesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompaniesWithoutPassword.strCompanyNameColumn] = value; }
            }

            public string strSection {
                get {
                    try { return ((string)(this[this.tablespxSelectCompaniesWithoutPassword.strSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSection' in table 'spxSelectCompaniesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompaniesWithoutPassword.strSectionColumn] = value; }
            }

            public string strEmailAddress {
                get {
                    try { return ((string)(this[this.tablespxSelectCompaniesWithoutPassword.strEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailAddress' in table 'spxSelectCompaniesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompaniesWithoutPassword.strEmailAddressColumn] = value; }
            }
        }
    }
}
