// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempGLCode : global::System.Data.DataSet {
        private tblTempGLCodeDataTable tabletblTempGLCode;

        public dstTempGLCode() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempGLCodeDataTable tblTempGLCode { get { return this.tabletblTempGLCode; } }

        public override global::System.Data.DataSet Clone() {
            dstTempGLCode cln = ((dstTempGLCode)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempGLCode = ((tblTempGLCodeDataTable)(base.Tables["tblTempGLCode"]));
            if ((this.tabletblTempGLCode != null)) {
                this.tabletblTempGLCode.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempGLCode";
            this.tabletblTempGLCode = new tblTempGLCodeDataTable();
            base.Tables.Add(this.tabletblTempGLCode);
        }

        public partial class tblTempGLCodeDataTable : global::System.Data.TypedTableBase<tblTempGLCodeRow> {
            private global::System.Data.DataColumn columnlngPKTempGLCode;
            private global::System.Data.DataColumn columnlngFKDivision;
            private global::System.Data.DataColumn columnlngFKDepartment;
            private global::System.Data.DataColumn columnlngFKLocation;
            private global::System.Data.DataColumn columnstrGLTypeEvent;
            private global::System.Data.DataColumn columnstrDepartmentName;
            private global::System.Data.DataColumn columnstrDivisionName;
            private global::System.Data.DataColumn columnstrLocationName;
            private global::System.Data.DataColumn columnstrGLCode;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrTaxYear;
            private global::System.Data.DataColumn columndblAmount;
            private global::System.Data.DataColumn columnstrPayFrequency;
            private global::System.Data.DataColumn columnstrPayPeriod;
            private global::System.Data.DataColumn columnstrDescription;
            private global::System.Data.DataColumn columnstrGLCodeEvent;
            private global::System.Data.DataColumn columndblHours;
            private global::System.Data.DataColumn columnstrFullGLCode;

            public tblTempGLCodeDataTable() {
                this.TableName = "tblTempGLCode";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempGLCodeColumn { get { return this.columnlngPKTempGLCode; } }
            public global::System.Data.DataColumn lngFKDivisionColumn { get { return this.columnlngFKDivision; } }
            public global::System.Data.DataColumn lngFKDepartmentColumn { get { return this.columnlngFKDepartment; } }
            public global::System.Data.DataColumn lngFKLocationColumn { get { return this.columnlngFKLocation; } }
            public global::System.Data.DataColumn strGLTypeEventColumn { get { return this.columnstrGLTypeEvent; } }
            public global::System.Data.DataColumn strDepartmentNameColumn { get { return this.columnstrDepartmentName; } }
            public global::System.Data.DataColumn strDivisionNameColumn { get { return this.columnstrDivisionName; } }
            public global::System.Data.DataColumn strLocationNameColumn { get { return this.columnstrLocationName; } }
            public global::System.Data.DataColumn strGLCodeColumn { get { return this.columnstrGLCode; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strTaxYearColumn { get { return this.columnstrTaxYear; } }
            public global::System.Data.DataColumn dblAmountColumn { get { return this.columndblAmount; } }
            public global::System.Data.DataColumn strPayFrequencyColumn { get { return this.columnstrPayFrequency; } }
            public global::System.Data.DataColumn strPayPeriodColumn { get { return this.columnstrPayPeriod; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }
            public global::System.Data.DataColumn strGLCodeEventColumn { get { return this.columnstrGLCodeEvent; } }
            public global::System.Data.DataColumn dblHoursColumn { get { return this.columndblHours; } }
            public global::System.Data.DataColumn strFullGLCodeColumn { get { return this.columnstrFullGLCode; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempGLCodeRow this[int index] { get { return ((tblTempGLCodeRow)(this.Rows[index])); } }

            public void AddtblTempGLCodeRow(tblTempGLCodeRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempGLCodeDataTable cln = ((tblTempGLCodeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempGLCodeDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempGLCode = base.Columns["lngPKTempGLCode"];
                this.columnlngFKDivision = base.Columns["lngFKDivision"];
                this.columnlngFKDepartment = base.Columns["lngFKDepartment"];
                this.columnlngFKLocation = base.Columns["lngFKLocation"];
                this.columnstrGLTypeEvent = base.Columns["strGLTypeEvent"];
                this.columnstrDepartmentName = base.Columns["strDepartmentName"];
                this.columnstrDivisionName = base.Columns["strDivisionName"];
                this.columnstrLocationName = base.Columns["strLocationName"];
                this.columnstrGLCode = base.Columns["strGLCode"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrTaxYear = base.Columns["strTaxYear"];
                this.columndblAmount = base.Columns["dblAmount"];
                this.columnstrPayFrequency = base.Columns["strPayFrequency"];
                this.columnstrPayPeriod = base.Columns["strPayPeriod"];
                this.columnstrDescription = base.Columns["strDescription"];
                this.columnstrGLCodeEvent = base.Columns["strGLCodeEvent"];
                this.columndblHours = base.Columns["dblHours"];
                this.columnstrFullGLCode = base.Columns["strFullGLCode"];
            }

            private void InitClass() {
                this.columnlngPKTempGLCode = new global::System.Data.DataColumn("lngPKTempGLCode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempGLCode);
                this.columnlngFKDivision = new global::System.Data.DataColumn("lngFKDivision", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDivision);
                this.columnlngFKDepartment = new global::System.Data.DataColumn("lngFKDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDepartment);
                this.columnlngFKLocation = new global::System.Data.DataColumn("lngFKLocation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLocation);
                this.columnstrGLTypeEvent = new global::System.Data.DataColumn("strGLTypeEvent", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrGLTypeEvent);
                this.columnstrDepartmentName = new global::System.Data.DataColumn("strDepartmentName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDepartmentName);
                this.columnstrDivisionName = new global::System.Data.DataColumn("strDivisionName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDivisionName);
                this.columnstrLocationName = new global::System.Data.DataColumn("strLocationName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLocationName);
                this.columnstrGLCode = new global::System.Data.DataColumn("strGLCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrGLCode);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrTaxYear = new global::System.Data.DataColumn("strTaxYear", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxYear);
                this.columndblAmount = new global::System.Data.DataColumn("dblAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount);
                this.columnstrPayFrequency = new global::System.Data.DataColumn("strPayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFrequency);
                this.columnstrPayPeriod = new global::System.Data.DataColumn("strPayPeriod", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayPeriod);
                this.columnstrDescription = new global::System.Data.DataColumn("strDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription);
                this.columnstrGLCodeEvent = new global::System.Data.DataColumn("strGLCodeEvent", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrGLCodeEvent);
                this.columndblHours = new global::System.Data.DataColumn("dblHours", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHours);
                this.columnstrFullGLCode = new global::System.Data.DataColumn("strFullGLCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFullGLCode);
            }

            public tblTempGLCodeRow NewtblTempGLCodeRow() { return ((tblTempGLCodeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempGLCodeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempGLCodeRow); }
        }

        public partial class tblTempGLCodeRow : global::System.Data.DataRow {
            private tblTempGLCodeDataTable tabletblTempGLCode;

            internal tblTempGLCodeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempGLCode = ((tblTempGLCodeDataTable)(this.Table)); }

            public int lngPKTempGLCode {
                get {
                    try { return ((int)(this[this.tabletblTempGLCode.lngPKTempGLCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempGLCode' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.lngPKTempGLCodeColumn] = value; }
            }

            public int lngFKDivision {
                get {
                    try { return ((int)(this[this.tabletblTempGLCode.lngFKDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDivision' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.lngFKDivisionColumn] = value; }
            }

            public int lngFKDepartment {
                get {
                    try { return ((int)(this[this.tabletblTempGLCode.lngFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDepartment' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.lngFKDepartmentColumn] = value; }
            }

            public int lngFKLocation {
                get {
                    try { return ((int)(this[this.tabletblTempGLCode.lngFKLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLocation' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.lngFKLocationColumn] = value; }
            }

            public string strGLTypeEvent {
                get {
                    try { return ((string)(this[this.tabletblTempGLCode.strGLTypeEventColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strGLTypeEvent' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.strGLTypeEventColumn] = value; }
            }

            public string strDepartmentName {
                get {
                    try { return ((string)(this[this.tabletblTempGLCode.strDepartmentNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDepartmentName' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.strDepartmentNameColumn] = value; }
            }

            public string strDivisionName {
                get {
                    try { return ((string)(this[this.tabletblTempGLCode.strDivisionNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDivisionName' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.strDivisionNameColumn] = value; }
            }

            public string strLocationName {
                get {
                    try { return ((string)(this[this.tabletblTempGLCode.strLocationNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLocationName' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.strLocationNameColumn] = value; }
            }

            public string strGLCode {
                get {
                    try { return ((string)(this[this.tabletblTempGLCode.strGLCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strGLCode' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.strGLCodeColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tabletblTempGLCode.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.strCompanyNameColumn] = value; }
            }

            public string strTaxYear {
                get {
                    try { return ((string)(this[this.tabletblTempGLCode.strTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxYear' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.strTaxYearColumn] = value; }
            }

            public double dblAmount {
                get {
                    try { return ((double)(this[this.tabletblTempGLCode.dblAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.dblAmountColumn] = value; }
            }

            public string strPayFrequency {
                get {
                    try { return ((string)(this[this.tabletblTempGLCode.strPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.strPayFrequencyColumn] = value; }
            }

            public string strPayPeriod {
                get {
                    try { return ((string)(this[this.tabletblTempGLCode.strPayPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayPeriod' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.strPayPeriodColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tabletblTempGLCode.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.strDescriptionColumn] = value; }
            }

            public string strGLCodeEvent {
                get {
                    try { return ((string)(this[this.tabletblTempGLCode.strGLCodeEventColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strGLCodeEvent' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.strGLCodeEventColumn] = value; }
            }

            public double dblHours {
                get {
                    try { return ((double)(this[this.tabletblTempGLCode.dblHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHours' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.dblHoursColumn] = value; }
            }

            public string strFullGLCode {
                get {
                    try { return ((string)(this[this.tabletblTempGLCode.strFullGLCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFullGLCode' in table 'tblTempGLCode' is DBNull.", e); }
                }
                set { this[this.tabletblTempGLCode.strFullGLCodeColumn] = value; }
            }
        }
    }
}
