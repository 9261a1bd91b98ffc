// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxEmployeesForEmailP60ByCompany : global::System.Data.DataSet {
        private spxSelectEmployeesForEmailP60ByCompanyDataTable tablespxSelectEmployeesForEmailP60ByCompany;

        public dstxEmployeesForEmailP60ByCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectEmployeesForEmailP60ByCompanyDataTable spxSelectEmployeesForEmailP60ByCompany { get { return this.tablespxSelectEmployeesForEmailP60ByCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstxEmployeesForEmailP60ByCompany cln = ((dstxEmployeesForEmailP60ByCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectEmployeesForEmailP60ByCompany = ((spxSelectEmployeesForEmailP60ByCompanyDataTable)(base.Tables["spxSelectEmployeesForEmailP60ByCompany"]));
            if ((this.tablespxSelectEmployeesForEmailP60ByCompany != null)) {
                this.tablespxSelectEmployeesForEmailP60ByCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxEmployeesForEmailP60ByCompany";
            this.tablespxSelectEmployeesForEmailP60ByCompany = new spxSelectEmployeesForEmailP60ByCompanyDataTable();
            base.Tables.Add(this.tablespxSelectEmployeesForEmailP60ByCompany);
        }

        public partial class spxSelectEmployeesForEmailP60ByCompanyDataTable : global::System.Data.TypedTableBase<spxSelectEmployeesForEmailP60ByCompanyRow> {
            private global::System.Data.DataColumn columnFKDivision;
            private global::System.Data.DataColumn columnFKDepartment;
            private global::System.Data.DataColumn columnFKLocation;
            private global::System.Data.DataColumn columnPKEmployee;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnlngPayWM;
            private global::System.Data.DataColumn columnstrPayFrequency;
            private global::System.Data.DataColumn columnlngFKDivision;
            private global::System.Data.DataColumn columnlngFKDepartment;
            private global::System.Data.DataColumn columnlngFKLocation;
            private global::System.Data.DataColumn columnlngPKEmployee;

            public spxSelectEmployeesForEmailP60ByCompanyDataTable() {
                this.TableName = "spxSelectEmployeesForEmailP60ByCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn FKDivisionColumn { get { return this.columnFKDivision; } }
            public global::System.Data.DataColumn FKDepartmentColumn { get { return this.columnFKDepartment; } }
            public global::System.Data.DataColumn FKLocationColumn { get { return this.columnFKLocation; } }
            public global::System.Data.DataColumn PKEmployeeColumn { get { return this.columnPKEmployee; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn lngPayWMColumn { get { return this.columnlngPayWM; } }
            public global::System.Data.DataColumn strPayFrequencyColumn { get { return this.columnstrPayFrequency; } }
            public global::System.Data.DataColumn lngFKDivisionColumn { get { return this.columnlngFKDivision; } }
            public global::System.Data.DataColumn lngFKDepartmentColumn { get { return this.columnlngFKDepartment; } }
            public global::System.Data.DataColumn lngFKLocationColumn { get { return this.columnlngFKLocation; } }
            public global::System.Data.DataColumn lngPKEmployeeColumn { get { return this.columnlngPKEmployee; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectEmployeesForEmailP60ByCompanyRow this[int index] { get { return ((spxSelectEmployeesForEmailP60ByCompanyRow)(this.Rows[index])); } }

            public void AddspxSelectEmployeesForEmailP60ByCompanyRow(spxSelectEmployeesForEmailP60ByCompanyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectEmployeesForEmailP60ByCompanyDataTable cln = ((spxSelectEmployeesForEmailP60ByCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectEmployeesForEmailP60ByCompanyDataTable(); }

            internal void InitVars() {
                this.columnFKDivision = base.Columns["FKDivision"];
                this.columnFKDepartment = base.Columns["FKDepartment"];
                this.columnFKLocation = base.Columns["FKLocation"];
                this.columnPKEmployee = base.Columns["PKEmployee"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnlngPayWM = base.Columns["lngPayWM"];
                this.columnstrPayFrequency = base.Columns["strPayFrequency"];
                this.columnlngFKDivision = base.Columns["lngFKDivision"];
                this.columnlngFKDepartment = base.Columns["lngFKDepartment"];
                this.columnlngFKLocation = base.Columns["lngFKLocation"];
                this.columnlngPKEmployee = base.Columns["lngPKEmployee"];
            }

            private void InitClass() {
                this.columnFKDivision = new global::System.Data.DataColumn("FKDivision", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFKDivision);
                this.columnFKDepartment = new global::System.Data.DataColumn("FKDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFKDepartment);
                this.columnFKLocation = new global::System.Data.DataColumn("FKLocation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFKLocation);
                this.columnPKEmployee = new global::System.Data.DataColumn("PKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPKEmployee);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnlngPayWM = new global::System.Data.DataColumn("lngPayWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayWM);
                this.columnstrPayFrequency = new global::System.Data.DataColumn("strPayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFrequency);
                this.columnlngFKDivision = new global::System.Data.DataColumn("lngFKDivision", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDivision);
                this.columnlngFKDepartment = new global::System.Data.DataColumn("lngFKDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDepartment);
                this.columnlngFKLocation = new global::System.Data.DataColumn("lngFKLocation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLocation);
                this.columnlngPKEmployee = new global::System.Data.DataColumn("lngPKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployee);
            }

            public spxSelectEmployeesForEmailP60ByCompanyRow NewspxSelectEmployeesForEmailP60ByCompanyRow() { return ((spxSelectEmployeesForEmailP60ByCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectEmployeesForEmailP60ByCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectEmployeesForEmailP60ByCompanyRow); }
        }

        public partial class spxSelectEmployeesForEmailP60ByCompanyRow : global::System.Data.DataRow {
            private spxSelectEmployeesForEmailP60ByCompanyDataTable tablespxSelectEmployeesForEmailP60ByCompany;

            internal spxSelectEmployeesForEmailP60ByCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectEmployeesForEmailP60ByCompany = ((spxSelectEmployeesForEmailP60ByCompanyDataTable)(this.Table)); }

            public int FKDivision {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeesForEmailP60ByCompany.FKDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'FKDivision' in table 'spxSelectEmployeesForEmailP60ByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesForEmailP60ByCompany.FKDivisionColumn] = value; }
            }

            public int FKDepartment {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeesForEmailP60ByCompany.FKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'FKDepartment' in table 'spxSelectEmployeesForEmailP60ByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesForEmailP60ByCompany.FKDepartmentColumn] = value; }
            }

            public int FKLocation {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeesForEmailP60ByCompany.FKLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'FKLocation' in table 'spxSelectEmployeesForEmailP60ByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesForEmailP60ByCompany.FKLocationColumn] = value; }
            }

            public int PKEmployee {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeesForEmailP60ByCompany.PKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'PKEmployee' in table 'spxSelectEmployeesForEmailP60ByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesForEmailP60ByCompany.PKEmployeeColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tablespxSelectEmployeesForEmailP60ByCompany.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'spxSelectEmployeesForEmailP60ByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesForEmailP60ByCompany.strForenamesColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablespxSelectEmployeesForEmailP60ByCompany.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'spxSelectEmployeesForEmailP60ByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesForEmailP60ByCompany.strSurnameColumn] = value; }
            }

            public int lngPayWM {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeesForEmailP60ByCompany.lngPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'spxSelectEmployeesForEmailP60ByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesForEmailP60ByCompany.lngPayWMColumn] = value; }
            }

            public string strPayFrequency {
                get {
                    try { return ((string)(this[this.tablespxSelectEmployeesForEmailP60ByCompany.strPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'spxSelectEmployeesForEmailP60ByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesForEmailP60ByCompany.strPayFrequencyColumn] = value; }
            }

            public int lngFKDivision {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeesForEmailP60ByCompany.lngFKDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDivision' in table 'spxSelectEmployeesForEmailP60ByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesForEmailP60ByCompany.lngFKDivisionColumn] = value; }
            }

            public int lngFKDepartment {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeesForEmailP60ByCompany.lngFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDepartment' in table 'spxSelectEmployeesForEmailP60ByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesForEmailP60ByCompany.lngFKDepartmentColumn] = value; }
            }

            public int lngFKLocation {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeesForEmailP60ByCompany.lngFKLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLocation' in table 'spxSelectEmployeesForEmailP60ByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesForEmailP60ByCompany.lngFKLocationColumn] = value; }
            }

            public int lngPKEmployee {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeesForEmailP60ByCompany.lngPKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployee' in table 'spxSelectEmployeesForEmailP60ByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeesForEmailP60ByCompany.lngPKEmployeeColumn] = value; }
            }
        }
    }
}
