// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxEmployeeAutoEnrolmentContributionSummary : global::System.Data.DataSet {
        private vwEmployeeAutoEnrolmentContributionSummaryDataTable tablevwEmployeeAutoEnrolmentContributionSummary;

        public dstxEmployeeAutoEnrolmentContributionSummary() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwEmployeeAutoEnrolmentContributionSummaryDataTable vwEmployeeAutoEnrolmentContributionSummary { get { return this.tablevwEmployeeAutoEnrolmentContributionSummary; } }

        public override global::System.Data.DataSet Clone() {
            dstxEmployeeAutoEnrolmentContributionSummary cln = ((dstxEmployeeAutoEnrolmentContributionSummary)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwEmployeeAutoEnrolmentContributionSummary = ((vwEmployeeAutoEnrolmentContributionSummaryDataTable)(base.Tables["vwEmployeeAutoEnrolmentContributionSummary"]));
            if ((this.tablevwEmployeeAutoEnrolmentContributionSummary != null)) {
                this.tablevwEmployeeAutoEnrolmentContributionSummary.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxEmployeeAutoEnrolmentContributionSummary";
            this.tablevwEmployeeAutoEnrolmentContributionSummary = new vwEmployeeAutoEnrolmentContributionSummaryDataTable();
            base.Tables.Add(this.tablevwEmployeeAutoEnrolmentContributionSummary);
        }

        public partial class vwEmployeeAutoEnrolmentContributionSummaryDataTable : global::System.Data.TypedTableBase<vwEmployeeAutoEnrolmentContributionSummaryRow> {
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrStaffNo;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnblnEmployeePercentage;
            private global::System.Data.DataColumn columnblnEmployerPercentage;
            private global::System.Data.DataColumn columnblnAEPension;
            private global::System.Data.DataColumn columnblnEeAVCPercentage;
            private global::System.Data.DataColumn columndblEEPerAVCValue;
            private global::System.Data.DataColumn columnstrPayFrequency;
            private global::System.Data.DataColumn columnlngPayWM;
            private global::System.Data.DataColumn columndblQualifyingEarnings;
            private global::System.Data.DataColumn columndblPensionablePay;
            private global::System.Data.DataColumn columndblMPEE;
            private global::System.Data.DataColumn columndblMPER;
            private global::System.Data.DataColumn columndblEmpAVCValue;
            private global::System.Data.DataColumn columnblnSalaryExchange;

            public vwEmployeeAutoEnrolmentContributionSummaryDataTable() {
                this.TableName = "vwEmployeeAutoEnrolmentContributionSummary";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strStaffNoColumn { get { return this.columnstrStaffNo; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn blnEmployeePercentageColumn { get { return this.columnblnEmployeePercentage; } }
            public global::System.Data.DataColumn blnEmployerPercentageColumn { get { return this.columnblnEmployerPercentage; } }
            public global::System.Data.DataColumn blnAEPensionColumn { get { return this.columnblnAEPension; } }
            public global::System.Data.DataColumn blnEeAVCPercentageColumn { get { return this.columnblnEeAVCPercentage; } }
            public global::System.Data.DataColumn dblEEPerAVCValueColumn { get { return this.columndblEEPerAVCValue; } }
            public global::System.Data.DataColumn strPayFrequencyColumn { get { return this.columnstrPayFrequency; } }
            public global::System.Data.DataColumn lngPayWMColumn { get { return this.columnlngPayWM; } }
            public global::System.Data.DataColumn dblQualifyingEarningsColumn { get { return this.columndblQualifyingEarnings; } }
            public global::System.Data.DataColumn dblPensionablePayColumn { get { return this.columndblPensionablePay; } }
            public global::System.Data.DataColumn dblMPEEColumn { get { return this.columndblMPEE; } }
            public global::System.Data.DataColumn dblMPERColumn { get { return this.columndblMPER; } }
            public global::System.Data.DataColumn dblEmpAVCValueColumn { get { return this.columndblEmpAVCValue; } }
            public global::System.Data.DataColumn blnSalaryExchangeColumn { get { return this.columnblnSalaryExchange; } }

            public int Count { get { return this.Rows.Count; } }

            public vwEmployeeAutoEnrolmentContributionSummaryRow this[int index] { get { return ((vwEmployeeAutoEnrolmentContributionSummaryRow)(this.Rows[index])); } }

            public void AddvwEmployeeAutoEnrolmentContributionSummaryRow(vwEmployeeAutoEnrolmentContributionSummaryRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwEmployeeAutoEnrolmentContributionSummaryDataTable cln = ((vwEmployeeAutoEnrolmentContributionSummaryDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwEmployeeAutoEnrolmentContributionSummaryDataTable(); }

            internal void InitVars() {
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrStaffNo = base.Columns["strStaffNo"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnblnEmployeePercentage = base.Columns["blnEmployeePercentage"];
                this.columnblnEmployerPercentage = base.Columns["blnEmployerPercentage"];
                this.columnblnAEPension = base.Columns["blnAEPension"];
                this.columnblnEeAVCPercentage = base.Columns["blnEeAVCPercentage"];
                this.columndblEEPerAVCValue = base.Columns["dblEEPerAVCValue"];
                this.columnstrPayFrequency = base.Columns["strPayFrequency"];
                this.columnlngPayWM = base.Columns["lngPayWM"];
                this.columndblQualifyingEarnings = base.Columns["dblQualifyingEarnings"];
                this.columndblPensionablePay = base.Columns["dblPensionablePay"];
                this.columndblMPEE = base.Columns["dblMPEE"];
                this.columndblMPER = base.Columns["dblMPER"];
                this.columndblEmpAVCValue = base.Columns["dblEmpAVCValue"];
                this.columnblnSalaryExchange = base.Columns["blnSalaryExchange"];
            }

            private void InitClass() {
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrStaffNo = new global::System.Data.DataColumn("strStaffNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStaffNo);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnblnEmployeePercentage = new global::System.Data.DataColumn("blnEmployeePercentage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployeePercentage);
                this.columnblnEmployerPercentage = new global::System.Data.DataColumn("blnEmployerPercentage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployerPercentage);
                this.columnblnAEPension = new global::System.Data.DataColumn("blnAEPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAEPension);
                this.columnblnEeAVCPercentage = new global::System.Data.DataColumn("blnEeAVCPercentage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeAVCPercentage);
                this.columndblEEPerAVCValue = new global::System.Data.DataColumn("dblEEPerAVCValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEEPerAVCValue);
                this.columnstrPayFrequency = new global::System.Data.DataColumn("strPayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFrequency);
                this.columnlngPayWM = new global::System.Data.DataColumn("lngPayWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayWM);
                this.columndblQualifyingEarnings = new global::System.Data.DataColumn("dblQualifyingEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblQualifyingEarnings);
                this.columndblPensionablePay = new global::System.Data.DataColumn("dblPensionablePay", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPensionablePay);
                this.columndblMPEE = new global::System.Data.DataColumn("dblMPEE", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPEE);
                this.columndblMPER = new global::System.Data.DataColumn("dblMPER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPER);
                this.columndblEmpAVCValue = new global::System.Data.DataColumn("dblEmpAVCValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEmpAVCValue);
                this.columnblnSalaryExchange = new global::System.Data.DataColumn("blnSalaryExchange", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSalaryExchange);
            }

            public vwEmployeeAutoEnrolmentContributionSummaryRow NewvwEmployeeAutoEnrolmentContributionSummaryRow() { return ((vwEmployeeAutoEnrolmentContributionSummaryRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwEmployeeAutoEnrolmentContributionSummaryRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwEmployeeAutoEnrolmentContributionSummaryRow); }
        }

        public partial class vwEmployeeAutoEnrolmentContributionSummaryRow : global::System.Data.DataRow {
            private vwEmployeeAutoEnrolmentContributionSummaryDataTable tablevwEmployeeAutoEnrolmentContributionSummary;

            internal vwEmployeeAutoEnrolmentContributionSummaryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwEmployeeAutoEnrolmentContributionSummary = ((vwEmployeeAutoEnrolmentContributionSummaryDataTable)(this.Table)); }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.strForenamesColumn] = value; }
            }

            public string strStaffNo {
                get {
                    try { return ((string)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.strStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStaffNo' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.strStaffNoColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.strSurnameColumn] = value; }
            }

            public bool blnEmployeePercentage {
                get {
                    try { return ((bool)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.blnEmployeePercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployeePercentage' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.blnEmployeePercentageColumn] = value; }
            }

            public bool blnEmployerPercentage {
                get {
                    try { return ((bool)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.blnEmployerPercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployerPercentage' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.blnEmployerPercentageColumn] = value; }
            }

            public bool blnAEPension {
                get {
                    try { return ((bool)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.blnAEPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAEPension' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.blnAEPensionColumn] = value; }
            }

            public bool blnEeAVCPercentage {
                get {
                    try { return ((bool)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.blnEeAVCPercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeAVCPercentage' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.blnEeAVCPercentageColumn] = value; }
            }

            public double dblEEPerAVCValue {
                get {
                    try { return ((double)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.dblEEPerAVCValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEEPerAVCValue' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.dblEEPerAVCValueColumn] = value; }
            }

            public string strPayFrequency {
                get {
                    try { return ((string)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.strPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.strPayFrequencyColumn] = value; }
            }

            public int lngPayWM {
                get {
                    try { return ((int)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.lngPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.lngPayWMColumn] = value; }
            }

            public double dblQualifyingEarnings {
                get {
                    try { return ((double)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.dblQualifyingEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblQualifyingEarnings' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.dblQualifyingEarningsColumn] = value; }
            }

            public double dblPensionablePay {
                get {
                    try { return ((double)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.dblPensionablePayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPensionablePay' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.dblPensionablePayColumn] = value; }
            }

            public double dblMPEE {
                get {
                    try { return ((double)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.dblMPEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPEE' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.dblMPEEColumn] = value; }
            }

            public double dblMPER {
                get {
                    try { return ((double)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.dblMPERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPER' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.dblMPERColumn] = value; }
            }

            public double dblEmpAVCValue {
                get {
                    try { return ((double)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.dblEmpAVCValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEmpAVCValue' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.dblEmpAVCValueColumn] = value; }
            }

            public bool blnSalaryExchange {
                get {
                    try { return ((bool)(this[this.tablevwEmployeeAutoEnrolmentContributionSummary.blnSalaryExchangeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaryExchange' in table 'vwEmployeeAutoEnrolmentContributionSummary' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentContributionSummary.blnSalaryExchangeColumn] = value; }
            }
        }
    }
}
