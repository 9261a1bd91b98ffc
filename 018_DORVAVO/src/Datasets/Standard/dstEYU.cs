// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEYU : global::System.Data.DataSet {
        private tblEYUDataTable tabletblEYU;

        public dstEYU() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEYUDataTable tblEYU { get { return this.tabletblEYU; } }

        public override global::System.Data.DataSet Clone() {
            dstEYU cln = ((dstEYU)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEYU = ((tblEYUDataTable)(base.Tables["tblEYU"]));
            if ((this.tabletblEYU != null)) {
                this.tabletblEYU.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEYU";
            this.tabletblEYU = new tblEYUDataTable();
            base.Tables.Add(this.tabletblEYU);
        }

        public partial class tblEYUDataTable : global::System.Data.TypedTableBase<tblEYURow> {
            private global::System.Data.DataColumn columnlngPKEYU;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKLUTaxYear;
            private global::System.Data.DataColumn columnlngFKRTILog;
            private global::System.Data.DataColumn columndblTaxableGross;
            private global::System.Data.DataColumn columndblTaxPaid;
            private global::System.Data.DataColumn columndblStudentLoan;
            private global::System.Data.DataColumn columndblSSP;
            private global::System.Data.DataColumn columndblSMP;
            private global::System.Data.DataColumn columndblSAP;
            private global::System.Data.DataColumn columndblOSPP;
            private global::System.Data.DataColumn columndblASPP;
            private global::System.Data.DataColumn columnstrTaxCode;
            private global::System.Data.DataColumn columndblTriv1;
            private global::System.Data.DataColumn columndblTriv2;
            private global::System.Data.DataColumn columndblTriv3;
            private global::System.Data.DataColumn columndblSPP;
            private global::System.Data.DataColumn columndblShPP;
            private global::System.Data.DataColumn columndblEePenContsPaidUnderNPA;
            private global::System.Data.DataColumn columndblEePenContsNotPaidUnderNPA;

            public tblEYUDataTable() {
                this.TableName = "tblEYU";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEYUColumn { get { return this.columnlngPKEYU; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKLUTaxYearColumn { get { return this.columnlngFKLUTaxYear; } }
            public global::System.Data.DataColumn lngFKRTILogColumn { get { return this.columnlngFKRTILog; } }
            public global::System.Data.DataColumn dblTaxableGrossColumn { get { return this.columndblTaxableGross; } }
            public global::System.Data.DataColumn dblTaxPaidColumn { get { return this.columndblTaxPaid; } }
            public global::System.Data.DataColumn dblStudentLoanColumn { get { return this.columndblStudentLoan; } }
            public global::System.Data.DataColumn dblSSPColumn { get { return this.columndblSSP; } }
            public global::System.Data.DataColumn dblSMPColumn { get { return this.columndblSMP; } }
            public global::System.Data.DataColumn dblSAPColumn { get { return this.columndblSAP; } }
            public global::System.Data.DataColumn dblOSPPColumn { get { return this.columndblOSPP; } }
            public global::System.Data.DataColumn dblASPPColumn { get { return this.columndblASPP; } }
            public global::System.Data.DataColumn strTaxCodeColumn { get { return this.columnstrTaxCode; } }
            public global::System.Data.DataColumn dblTriv1Column { get { return this.columndblTriv1; } }
            public global::System.Data.DataColumn dblTriv2Column { get { return this.columndblTriv2; } }
            public global::System.Data.DataColumn dblTriv3Column { get { return this.columndblTriv3; } }
            public global::System.Data.DataColumn dblSPPColumn { get { return this.columndblSPP; } }
            public global::System.Data.DataColumn dblShPPColumn { get { return this.columndblShPP; } }
            public global::System.Data.DataColumn dblEePenContsPaidUnderNPAColumn { get { return this.columndblEePenContsPaidUnderNPA; } }
            public global::System.Data.DataColumn dblEePenContsNotPaidUnderNPAColumn { get { return this.columndblEePenContsNotPaidUnderNPA; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEYURow this[int index] { get { return ((tblEYURow)(this.Rows[index])); } }

            public void AddtblEYURow(tblEYURow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEYUDataTable cln = ((tblEYUDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEYUDataTable(); }

            internal void InitVars() {
                this.columnlngPKEYU = base.Columns["lngPKEYU"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKLUTaxYear = base.Columns["lngFKLUTaxYear"];
                this.columnlngFKRTILog = base.Columns["lngFKRTILog"];
                this.columndblTaxableGross = base.Columns["dblTaxableGross"];
                this.columndblTaxPaid = base.Columns["dblTaxPaid"];
                this.columndblStudentLoan = base.Columns["dblStudentLoan"];
                this.columndblSSP = base.Columns["dblSSP"];
                this.columndblSMP = base.Columns["dblSMP"];
                this.columndblSAP = base.Columns["dblSAP"];
                this.columndblOSPP = base.Columns["dblOSPP"];
                this.columndblASPP = base.Columns["dblASPP"];
                this.columnstrTaxCode = base.Columns["strTaxCode"];
                this.columndblTriv1 = base.Columns["dblTriv1"];
                this.columndblTriv2 = base.Columns["dblTriv2"];
                this.columndblTriv3 = base.Columns["dblTriv3"];
                this.columndblSPP = base.Columns["dblSPP"];
                this.columndblShPP = base.Columns["dblShPP"];
                this.columndblEePenContsPaidUnderNPA = base.Columns["dblEePenContsPaidUnderNPA"];
                this.columndblEePenContsNotPaidUnderNPA = base.Columns["dblEePenContsNotPaidUnderNPA"];
            }

            private void InitClass() {
                this.columnlngPKEYU = new global::System.Data.DataColumn("lngPKEYU", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEYU);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKLUTaxYear = new global::System.Data.DataColumn("lngFKLUTaxYear", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUTaxYear);
                this.columnlngFKRTILog = new global::System.Data.DataColumn("lngFKRTILog", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKRTILog);
                this.columndblTaxableGross = new global::System.Data.DataColumn("dblTaxableGross", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxableGross);
                this.columndblTaxPaid = new global::System.Data.DataColumn("dblTaxPaid", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxPaid);
                this.columndblStudentLoan = new global::System.Data.DataColumn("dblStudentLoan", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblStudentLoan);
                this.columndblSSP = new global::System.Data.DataColumn("dblSSP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSSP);
                this.columndblSMP = new global::System.Data.DataColumn("dblSMP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMP);
                this.columndblSAP = new global::System.Data.DataColumn("dblSAP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAP);
                this.columndblOSPP = new global::System.Data.DataColumn("dblOSPP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPP);
                this.columndblASPP = new global::System.Data.DataColumn("dblASPP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblASPP);
                this.columnstrTaxCode = new global::System.Data.DataColumn("strTaxCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxCode);
                this.columndblTriv1 = new global::System.Data.DataColumn("dblTriv1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTriv1);
                this.columndblTriv2 = new global::System.Data.DataColumn("dblTriv2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTriv2);
                this.columndblTriv3 = new global::System.Data.DataColumn("dblTriv3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTriv3);
                this.columndblSPP = new global::System.Data.DataColumn("dblSPP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSPP);
                this.columndblShPP = new global::System.Data.DataColumn("dblShPP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblShPP);
                this.columndblEePenContsPaidUnderNPA = new global::System.Data.DataColumn("dblEePenContsPaidUnderNPA", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEePenContsPaidUnderNPA);
                this.columndblEePenContsNotPaidUnderNPA = new global::System.Data.DataColumn("dblEePenContsNotPaidUnderNPA", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEePenContsNotPaidUnderNPA);
            }

            public tblEYURow NewtblEYURow() { return ((tblEYURow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEYURow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEYURow); }
        }

        public partial class tblEYURow : global::System.Data.DataRow {
            private tblEYUDataTable tabletblEYU;

            internal tblEYURow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEYU = ((tblEYUDataTable)(this.Table)); }

            public int lngPKEYU {
                get {
                    try { return ((int)(this[this.tabletblEYU.lngPKEYUColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEYU' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.lngPKEYUColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEYU.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.lngFKEmployeeColumn] = value; }
            }

            public int lngFKLUTaxYear {
                get {
                    try { return ((int)(this[this.tabletblEYU.lngFKLUTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUTaxYear' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.lngFKLUTaxYearColumn] = value; }
            }

            public int lngFKRTILog {
                get {
                    try { return ((int)(this[this.tabletblEYU.lngFKRTILogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKRTILog' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.lngFKRTILogColumn] = value; }
            }

            public double dblTaxableGross {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblTaxableGrossColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxableGross' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblTaxableGrossColumn] = value; }
            }

            public double dblTaxPaid {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblTaxPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxPaid' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblTaxPaidColumn] = value; }
            }

            public double dblStudentLoan {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblStudentLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblStudentLoan' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblStudentLoanColumn] = value; }
            }

            public double dblSSP {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblSSPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSP' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblSSPColumn] = value; }
            }

            public double dblSMP {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblSMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMP' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblSMPColumn] = value; }
            }

            public double dblSAP {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblSAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAP' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblSAPColumn] = value; }
            }

            public double dblOSPP {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblOSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPP' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblOSPPColumn] = value; }
            }

            public double dblASPP {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblASPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblASPP' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblASPPColumn] = value; }
            }

            public string strTaxCode {
                get {
                    try { return ((string)(this[this.tabletblEYU.strTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxCode' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.strTaxCodeColumn] = value; }
            }

            public double dblTriv1 {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblTriv1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTriv1' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblTriv1Column] = value; }
            }

            public double dblTriv2 {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblTriv2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTriv2' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblTriv2Column] = value; }
            }

            public double dblTriv3 {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblTriv3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTriv3' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblTriv3Column] = value; }
            }

            public double dblSPP {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPP' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblSPPColumn] = value; }
            }

            public double dblShPP {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblShPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblShPP' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblShPPColumn] = value; }
            }

            public double dblEePenContsPaidUnderNPA {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblEePenContsPaidUnderNPAColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePenContsPaidUnderNPA' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblEePenContsPaidUnderNPAColumn] = value; }
            }

            public double dblEePenContsNotPaidUnderNPA {
                get {
                    try { return ((double)(this[this.tabletblEYU.dblEePenContsNotPaidUnderNPAColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePenContsNotPaidUnderNPA' in table 'tblEYU' is DBNull.", e); }
                }
                set { this[this.tabletblEYU.dblEePenContsNotPaidUnderNPAColumn] = value; }
            }
        }
    }
}
