// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPartnerDetails : global::System.Data.DataSet {
        private tblPartnerDetailsDataTable tabletblPartnerDetails;

        public dstPartnerDetails() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPartnerDetailsDataTable tblPartnerDetails { get { return this.tabletblPartnerDetails; } }

        public override global::System.Data.DataSet Clone() {
            dstPartnerDetails cln = ((dstPartnerDetails)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPartnerDetails = ((tblPartnerDetailsDataTable)(base.Tables["tblPartnerDetails"]));
            if ((this.tabletblPartnerDetails != null)) {
                this.tabletblPartnerDetails.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPartnerDetails";
            this.tabletblPartnerDetails = new tblPartnerDetailsDataTable();
            base.Tables.Add(this.tabletblPartnerDetails);
        }

        public partial class tblPartnerDetailsDataTable : global::System.Data.TypedTableBase<tblPartnerDetailsRow> {
            private global::System.Data.DataColumn columnlngPKPartnerDetails;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrNINumber;
            private global::System.Data.DataColumn columnstrEmployersCompanyName;
            private global::System.Data.DataColumn columnstrEmployerAddress1;
            private global::System.Data.DataColumn columnstrEmployerAddress2;
            private global::System.Data.DataColumn columnstrEmployerAddress3;
            private global::System.Data.DataColumn columnstrEmployerAddress4;
            private global::System.Data.DataColumn columnblnDeceased;
            private global::System.Data.DataColumn columndtmDateOfDeath;
            private global::System.Data.DataColumn columnstrPostCode;
            private global::System.Data.DataColumn columnstrEmployerPostCode;

            public tblPartnerDetailsDataTable() {
                this.TableName = "tblPartnerDetails";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPartnerDetailsColumn { get { return this.columnlngPKPartnerDetails; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strNINumberColumn { get { return this.columnstrNINumber; } }
            public global::System.Data.DataColumn strEmployersCompanyNameColumn { get { return this.columnstrEmployersCompanyName; } }
            public global::System.Data.DataColumn strEmployerAddress1Column { get { return this.columnstrEmployerAddress1; } }
            public global::System.Data.DataColumn strEmployerAddress2Column { get { return this.columnstrEmployerAddress2; } }
            public global::System.Data.DataColumn strEmployerAddress3Column { get { return this.columnstrEmployerAddress3; } }
            public global::System.Data.DataColumn strEmployerAddress4Column { get { return this.columnstrEmployerAddress4; } }
            public global::System.Data.DataColumn blnDeceasedColumn { get { return this.columnblnDeceased; } }
            public global::System.Data.DataColumn dtmDateOfDeathColumn { get { return this.columndtmDateOfDeath; } }
            public global::System.Data.DataColumn strPostCodeColumn { get { return this.columnstrPostCode; } }
            public global::System.Data.DataColumn strEmployerPostCodeColumn { get { return this.columnstrEmployerPostCode; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPartnerDetailsRow this[int index] { get { return ((tblPartnerDetailsRow)(this.Rows[index])); } }

            public void AddtblPartnerDetailsRow(tblPartnerDetailsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPartnerDetailsDataTable cln = ((tblPartnerDetailsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPartnerDetailsDataTable(); }

            internal void InitVars() {
                this.columnlngPKPartnerDetails = base.Columns["lngPKPartnerDetails"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrNINumber = base.Columns["strNINumber"];
                this.columnstrEmployersCompanyName = base.Columns["strEmployersCompanyName"];
                this.columnstrEmployerAddress1 = base.Columns["strEmployerAddress1"];
                this.columnstrEmployerAddress2 = base.Columns["strEmployerAddress2"];
                this.columnstrEmployerAddress3 = base.Columns["strEmployerAddress3"];
                this.columnstrEmployerAddress4 = base.Columns["strEmployerAddress4"];
                this.columnblnDeceased = base.Columns["blnDeceased"];
                this.columndtmDateOfDeath = base.Columns["dtmDateOfDeath"];
                this.columnstrPostCode = base.Columns["strPostCode"];
                this.columnstrEmployerPostCode = base.Columns["strEmployerPostCode"];
            }

            private void InitClass() {
                this.columnlngPKPartnerDetails = new global::System.Data.DataColumn("lngPKPartnerDetails", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPartnerDetails);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrAddress1 = new global::System.Data.DataColumn("strAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress1);
                this.columnstrAddress2 = new global::System.Data.DataColumn("strAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress2);
                this.columnstrAddress3 = new global::System.Data.DataColumn("strAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress3);
                this.columnstrAddress4 = new global::System.Data.DataColumn("strAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress4);
                this.columnstrNINumber = new global::System.Data.DataColumn("strNINumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNINumber);
                this.columnstrEmployersCompanyName = new global::System.Data.DataColumn("strEmployersCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployersCompanyName);
                this.columnstrEmployerAddress1 = new global::System.Data.DataColumn("strEmployerAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerAddress1);
                this.columnstrEmployerAddress2 = new global::System.Data.DataColumn("strEmployerAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerAddress2);
                this.columnstrEmployerAddress3 = new global::System.Data.DataColumn("strEmployerAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerAddress3);
                this.columnstrEmployerAddress4 = new global::System.Data.DataColumn("strEmployerAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerAddress4);
                this.columnblnDeceased = new global::System.Data.DataColumn("blnDeceased", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDeceased);
                this.columndtmDateOfDeath = new global::System.Data.DataColumn("dtmDateOfDeath", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateOfDeath);
                this.columnstrPostCode = new global::System.Data.DataColumn("strPostCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPostCode);
                this.columnstrEmployerPostCode = new global::System.Data.DataColumn("strEmployerPostCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerPostCode);
            }

            public tblPartnerDetailsRow NewtblPartnerDetailsRow() { return ((tblPartnerDetailsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPartnerDetailsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPartnerDetailsRow); }
        }

        public partial class tblPartnerDetailsRow : global::System.Data.DataRow {
            private tblPartnerDetailsDataTable tabletblPartnerDetails;

            internal tblPartnerDetailsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPartnerDetails = ((tblPartnerDetailsDataTable)(this.Table)); }

            public int lngPKPartnerDetails {
                get {
                    try { return ((int)(this[this.tabletblPartnerDetails.lngPKPartnerDetailsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPartnerDetails' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.lngPKPartnerDetailsColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblPartnerDetails.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.lngFKEmployeeColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strSurnameColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strForenamesColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strAddress4Column] = value; }
            }

            public string strNINumber {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strNINumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNINumber' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strNINumberColumn] = value; }
            }

            public string strEmployersCompanyName {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strEmployersCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployersCompanyName' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strEmployersCompanyNameColumn] = value; }
            }

            public string strEmployerAddress1 {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strEmployerAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerAddress1' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strEmployerAddress1Column] = value; }
            }

            public string strEmployerAddress2 {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strEmployerAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerAddress2' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strEmployerAddress2Column] = value; }
            }

            public string strEmployerAddress3 {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strEmployerAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerAddress3' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strEmployerAddress3Column] = value; }
            }

            public string strEmployerAddress4 {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strEmployerAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerAddress4' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strEmployerAddress4Column] = value; }
            }

            public bool blnDeceased {
                get {
                    try { return ((bool)(this[this.tabletblPartnerDetails.blnDeceasedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDeceased' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.blnDeceasedColumn] = value; }
            }

            public global::System.DateTime dtmDateOfDeath {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPartnerDetails.dtmDateOfDeathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateOfDeath' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.dtmDateOfDeathColumn] = value; }
            }

            public string strPostCode {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostCode' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strPostCodeColumn] = value; }
            }

            public string strEmployerPostCode {
                get {
                    try { return ((string)(this[this.tabletblPartnerDetails.strEmployerPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerPostCode' in table 'tblPartnerDetails' is DBNull.", e); }
                }
                set { this[this.tabletblPartnerDetails.strEmployerPostCodeColumn] = value; }
            }
        }
    }
}
