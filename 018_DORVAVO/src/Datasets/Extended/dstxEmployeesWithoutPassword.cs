// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxEmployeesWithoutPassword : global::System.Data.DataSet {
        private spxSelectEmployeesWithoutPasswordDataTable tablespxSelectEmployeesWithoutPassword;

        public dstxEmployeesWithoutPassword() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectEmployeesWithoutPasswordDataTable spxSelectEmployeesWithoutPassword { get { return this.tablespxSelectEmployeesWithoutPassword; } }

        public override global::System.Data.DataSet Clone() {
            dstxEmployeesWithoutPassword cln = ((dstxEmployeesWithoutPassword)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectEmployeesWithoutPassword = ((spxSelectEmployeesWithoutPasswordDataTable)(base.Tables["spxSelectEmployeesWithoutPassword"]));
            if ((this.tablespxSelectEmployeesWithoutPassword != null)) {
                this.tablespxSelectEmployeesWithoutPassword.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxEmployeesWithoutPassword";
            this.tablespxSelectEmployeesWithoutPassword = new spxSelectEmployeesWithoutPasswordDataTable();
            base.Tables.Add(this.tablespxSelectEmployeesWithoutPassword);
        }

        public partial class spxSelectEmployeesWithoutPasswordDataTable : global::System.Data.TypedTableBase<spxSelectEmployeesWithoutPasswordRow> {
            private global::System.Data.DataColumn columnlngPKSection;
            private global::System.Data.DataColumn columnlngPKCompany;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrSection;
            private global::System.Data.DataColumn columnstrEmailAddress;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnlngPKEmployee;

            public spxSelectEmployeesWithoutPasswordDataTable() {
                this.TableName = "spxSelectEmployeesWithoutPassword";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKSectionColumn { get { return this.columnlngPKSection; } }
            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strSectionColumn { get { return this.columnstrSection; } }
            public global::System.Data.DataColumn strEmailAddressColumn { get { return this.columnstrEmailAddress; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn lngPKEmployeeColumn { get { return this.columnlngPKEmployee; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectEmployeesWithoutPasswordRow this[int index] { get { return ((spxSelectEmployeesWithoutPasswordRow)(this.Rows[index])); } }

            public void AddspxSelectEmployeesWithoutPasswordRow(spxSelectEmployeesWithoutPasswordRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectEmployeesWithoutPasswordDataTable cln = ((spxSelectEmployeesWithoutPasswordDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectEmployeesWithoutPasswordDataTable(); }

            internal void InitVars() {
                this.columnlngPKSection = base.Columns["lngPKSection"];
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrSection = base.Columns["strSection"];
                this.columnstrEmailAddress = base.Columns["strEmailAddress"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnlngPKEmployee = base.Columns["lngPKEmployee"];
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
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnlngPKEmployee = new global::System.Data.DataColumn("lngPKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployee);
            }

            public spxSelectEmployeesWithoutPasswordRow NewspxSelectEmployeesWithoutPasswordRow() { return ((spxSelectEmployeesWithoutPasswordRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectEmployeesWithoutPasswordRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectEmployeesWithoutPasswordRow); }
        }

        public partial class spxSelectEmployeesWithoutPasswordRow : global::System.Data.DataRow {
            private spxSelectEmployeesWithoutPasswordDataTable tablespxSelectEmployeesWithoutPassword;

            internal spxSelectEmployeesWithoutPasswordRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectEmployeesWithoutPassword = ((spxSelectEmployeesWithoutPasswordDataTable)(this.Table)); }

            public int lngPKSection {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeesWithoutPassword.lngPKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKSection' in table 'spxSelectEmployeesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesWithoutPassword.lngPKSectionColumn] = value; }
            }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeesWithoutPassword.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'spxSelectEmployeesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesWithoutPassword.lngPKCompanyColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablespxSelectEmployeesWithoutPassword.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'spxSelectEmployeesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesWithoutPassword.strCompanyNameColumn] = value; }
            }

            public string strSection {
                get {
                    try { return ((string)(this[this.tablespxSelectEmployeesWithoutPassword.strSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSection' in table 'spxSelectEmployeesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesWithoutPassword.strSectionColumn] = value; }
            }

            public string strEmailAddress {
                get {
                    try { return ((string)(this[this.tablespxSelectEmployeesWithoutPassword.strEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailAddress' in table 'spxSelectEmployeesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesWithoutPassword.strEmailAddressColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tablespxSelectEmployeesWithoutPassword.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'spxSelectEmployeesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesWithoutPassword.strForenamesColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablespxSelectEmployeesWithoutPassword.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'spxSelectEmployeesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesWithoutPassword.strSurnameColumn] = value; }
            }

            public int lngPKEmployee {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeesWithoutPassword.lngPKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployee' in table 'spxSelectEmployeesWithoutPassword' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesWithoutPassword.lngPKEmployeeColumn] = value; }
            }
        }
    }
}
