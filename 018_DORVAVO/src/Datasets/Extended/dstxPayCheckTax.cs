// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPayCheckTax : global::System.Data.DataSet {
        private spxSelectCheckTaxForAllEmployeesDataTable tablespxSelectCheckTaxForAllEmployees;

        public dstxPayCheckTax() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectCheckTaxForAllEmployeesDataTable spxSelectCheckTaxForAllEmployees { get { return this.tablespxSelectCheckTaxForAllEmployees; } }

        public override global::System.Data.DataSet Clone() {
            dstxPayCheckTax cln = ((dstxPayCheckTax)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectCheckTaxForAllEmployees = ((spxSelectCheckTaxForAllEmployeesDataTable)(base.Tables["spxSelectCheckTaxForAllEmployees"]));
            if ((this.tablespxSelectCheckTaxForAllEmployees != null)) {
                this.tablespxSelectCheckTaxForAllEmployees.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPayCheckTax";
            this.tablespxSelectCheckTaxForAllEmployees = new spxSelectCheckTaxForAllEmployeesDataTable();
            base.Tables.Add(this.tablespxSelectCheckTaxForAllEmployees);
        }

        public partial class spxSelectCheckTaxForAllEmployeesDataTable : global::System.Data.TypedTableBase<spxSelectCheckTaxForAllEmployeesRow> {
            private global::System.Data.DataColumn columnstrClientNumber;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrCurTaxCode;
            private global::System.Data.DataColumn columnstrPayrollStatus;
            private global::System.Data.DataColumn columnlngTaxWM;
            private global::System.Data.DataColumn columndblCalculatedCFTotalTaxablPayTD;
            private global::System.Data.DataColumn columndblCFTotalTaxablePayTD;
            private global::System.Data.DataColumn columndblCFTotalTaxablePayTD_Difference;
            private global::System.Data.DataColumn columndblTax;

            public spxSelectCheckTaxForAllEmployeesDataTable() {
                this.TableName = "spxSelectCheckTaxForAllEmployees";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strClientNumberColumn { get { return this.columnstrClientNumber; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strCurTaxCodeColumn { get { return this.columnstrCurTaxCode; } }
            public global::System.Data.DataColumn strPayrollStatusColumn { get { return this.columnstrPayrollStatus; } }
            public global::System.Data.DataColumn lngTaxWMColumn { get { return this.columnlngTaxWM; } }
            public global::System.Data.DataColumn dblCalculatedCFTotalTaxablPayTDColumn { get { return this.columndblCalculatedCFTotalTaxablPayTD; } }
            public global::System.Data.DataColumn dblCFTotalTaxablePayTDColumn { get { return this.columndblCFTotalTaxablePayTD; } }
            public global::System.Data.DataColumn dblCFTotalTaxablePayTD_DifferenceColumn { get { return this.columndblCFTotalTaxablePayTD_Difference; } }
            public global::System.Data.DataColumn dblTaxColumn { get { return this.columndblTax; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectCheckTaxForAllEmployeesRow this[int index] { get { return ((spxSelectCheckTaxForAllEmployeesRow)(this.Rows[index])); } }

            public void AddspxSelectCheckTaxForAllEmployeesRow(spxSelectCheckTaxForAllEmployeesRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectCheckTaxForAllEmployeesDataTable cln = ((spxSelectCheckTaxForAllEmployeesDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectCheckTaxForAllEmployeesDataTable(); }

            internal void InitVars() {
                this.columnstrClientNumber = base.Columns["strClientNumber"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrCurTaxCode = base.Columns["strCurTaxCode"];
                this.columnstrPayrollStatus = base.Columns["strPayrollStatus"];
                this.columnlngTaxWM = base.Columns["lngTaxWM"];
                this.columndblCalculatedCFTotalTaxablPayTD = base.Columns["dblCalculatedCFTotalTaxablPayTD"];
                this.columndblCFTotalTaxablePayTD = base.Columns["dblCFTotalTaxablePayTD"];
                this.columndblCFTotalTaxablePayTD_Difference = base.Columns["dblCFTotalTaxablePayTD_Difference"];
                this.columndblTax = base.Columns["dblTax"];
            }

            private void InitClass() {
                this.columnstrClientNumber = new global::System.Data.DataColumn("strClientNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrClientNumber);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrCurTaxCode = new global::System.Data.DataColumn("strCurTaxCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCurTaxCode);
                this.columnstrPayrollStatus = new global::System.Data.DataColumn("strPayrollStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollStatus);
                this.columnlngTaxWM = new global::System.Data.DataColumn("lngTaxWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxWM);
                this.columndblCalculatedCFTotalTaxablPayTD = new global::System.Data.DataColumn("dblCalculatedCFTotalTaxablPayTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCalculatedCFTotalTaxablPayTD);
                this.columndblCFTotalTaxablePayTD = new global::System.Data.DataColumn("dblCFTotalTaxablePayTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCFTotalTaxablePayTD);
                this.columndblCFTotalTaxablePayTD_Difference = new global::System.Data.DataColumn("dblCFTotalTaxablePayTD_Difference", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCFTotalTaxablePayTD_Difference);
                this.columndblTax = new global::System.Data.DataColumn("dblTax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTax);
            }

            public spxSelectCheckTaxForAllEmployeesRow NewspxSelectCheckTaxForAllEmployeesRow() { return ((spxSelectCheckTaxForAllEmployeesRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectCheckTaxForAllEmployeesRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectCheckTaxForAllEmployeesRow); }
        }

        public partial class spxSelectCheckTaxForAllEmployeesRow : global::System.Data.DataRow {
            private spxSelectCheckTaxForAllEmployeesDataTable tablespxSelectCheckTaxForAllEmployees;

            internal spxSelectCheckTaxForAllEmployeesRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectCheckTaxForAllEmployees = ((spxSelectCheckTaxForAllEmployeesDataTable)(this.Table)); }

            public string strClientNumber {
                get {
                    try { return ((string)(this[this.tablespxSelectCheckTaxForAllEmployees.strClientNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strClientNumber' in table 'spxSelectCheckTaxForAllEmployees' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCheckTaxForAllEmployees.strClientNumberColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablespxSelectCheckTaxForAllEmployees.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'spxSelectCheckTaxForAllEmployees' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCheckTaxForAllEmployees.strCompanyNameColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablespxSelectCheckTaxForAllEmployees.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'spxSelectCheckTaxForAllEmployees' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCheckTaxForAllEmployees.strSurnameColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tablespxSelectCheckTaxForAllEmployees.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'spxSelectCheckTaxForAllEmployees' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCheckTaxForAllEmployees.strForenamesColumn] = value; }
            }

            public string strCurTaxCode {
                get {
                    try { return ((string)(this[this.tablespxSelectCheckTaxForAllEmployees.strCurTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCurTaxCode' in table 'spxSelectCheckTaxForAllEmployees' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCheckTaxForAllEmployees.strCurTaxCodeColumn] = value; }
            }

            public string strPayrollStatus {
                get {
                    try { return ((string)(this[this.tablespxSelectCheckTaxForAllEmployees.strPayrollStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollStatus' in table 'spxSelectCheckTaxForAllEmployees' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCheckTaxForAllEmployees.strPayrollStatusColumn] = value; }
            }

            public int lngTaxWM {
                get {
                    try { return ((int)(this[this.tablespxSelectCheckTaxForAllEmployees.lngTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxWM' in table 'spxSelectCheckTaxForAllEmployees' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCheckTaxForAllEmployees.lngTaxWMColumn] = value; }
            }

            public double dblCalculatedCFTotalTaxablPayTD {
                get {
                    try { return ((double)(this[this.tablespxSelectCheckTaxForAllEmployees.dblCalculatedCFTotalTaxablPayTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCalculatedCFTotalTaxablPayTD' in table 'spxSelectCheckTaxForAllEmployees' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCheckTaxForAllEmployees.dblCalculatedCFTotalTaxablPayTDColumn] = value; }
            }

            public double dblCFTotalTaxablePayTD {
                get {
                    try { return ((double)(this[this.tablespxSelectCheckTaxForAllEmployees.dblCFTotalTaxablePayTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFTotalTaxablePayTD' in table 'spxSelectCheckTaxForAllEmployees' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCheckTaxForAllEmployees.dblCFTotalTaxablePayTDColumn] = value; }
            }

            public double dblCFTotalTaxablePayTD_Difference {
                get {
                    try { return ((double)(this[this.tablespxSelectCheckTaxForAllEmployees.dblCFTotalTaxablePayTD_DifferenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFTotalTaxablePayTD_Difference' in table 'spxSelectCheckTaxForAllEmployees' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCheckTaxForAllEmployees.dblCFTotalTaxablePayTD_DifferenceColumn] = value; }
            }

            public double dblTax {
                get {
                    try { return ((double)(this[this.tablespxSelectCheckTaxForAllEmployees.dblTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTax' in table 'spxSelectCheckTaxForAllEmployees' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCheckTaxForAllEmployees.dblTaxColumn] = value; }
            }
        }
    }
}
