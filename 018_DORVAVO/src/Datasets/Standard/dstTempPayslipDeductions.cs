// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempPayslipDeductions : global::System.Data.DataSet {
        private tblTempPayslipDeductionsDataTable tabletblTempPayslipDeductions;

        public dstTempPayslipDeductions() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempPayslipDeductionsDataTable tblTempPayslipDeductions { get { return this.tabletblTempPayslipDeductions; } }

        public override global::System.Data.DataSet Clone() {
            dstTempPayslipDeductions cln = ((dstTempPayslipDeductions)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempPayslipDeductions = ((tblTempPayslipDeductionsDataTable)(base.Tables["tblTempPayslipDeductions"]));
            if ((this.tabletblTempPayslipDeductions != null)) {
                this.tabletblTempPayslipDeductions.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempPayslipDeductions";
            this.tabletblTempPayslipDeductions = new tblTempPayslipDeductionsDataTable();
            base.Tables.Add(this.tabletblTempPayslipDeductions);
        }

        public partial class tblTempPayslipDeductionsDataTable : global::System.Data.TypedTableBase<tblTempPayslipDeductionsRow> {
            private global::System.Data.DataColumn columnlngPKTempPayslipDeductions;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columnlngPayWM;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columndblRemainingDeductions;
            private global::System.Data.DataColumn columnstrDescription1;
            private global::System.Data.DataColumn columnblnAdminCharge1;
            private global::System.Data.DataColumn columndblAmount1;
            private global::System.Data.DataColumn columnstrDescription2;
            private global::System.Data.DataColumn columnblnAdminCharge2;
            private global::System.Data.DataColumn columndblAmount2;
            private global::System.Data.DataColumn columnstrDescription3;
            private global::System.Data.DataColumn columnblnAdminCharge3;
            private global::System.Data.DataColumn columndblAmount3;
            private global::System.Data.DataColumn columnstrDescription4;
            private global::System.Data.DataColumn columnblnAdminCharge4;
            private global::System.Data.DataColumn columndblAmount4;
            private global::System.Data.DataColumn columnstrDescription5;
            private global::System.Data.DataColumn columnblnAdminCharge5;
            private global::System.Data.DataColumn columndblAmount5;
            private global::System.Data.DataColumn columnstrDescription6;
            private global::System.Data.DataColumn columnblnAdminCharge6;
            private global::System.Data.DataColumn columndblAmount6;
            private global::System.Data.DataColumn columnstrDescription7;
            private global::System.Data.DataColumn columnblnAdminCharge7;
            private global::System.Data.DataColumn columndblAmount7;
            private global::System.Data.DataColumn columndblCompanyMargin;

            public tblTempPayslipDeductionsDataTable() {
                this.TableName = "tblTempPayslipDeductions";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempPayslipDeductionsColumn { get { return this.columnlngPKTempPayslipDeductions; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn lngPayWMColumn { get { return this.columnlngPayWM; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn dblRemainingDeductionsColumn { get { return this.columndblRemainingDeductions; } }
            public global::System.Data.DataColumn strDescription1Column { get { return this.columnstrDescription1; } }
            public global::System.Data.DataColumn blnAdminCharge1Column { get { return this.columnblnAdminCharge1; } }
            public global::System.Data.DataColumn dblAmount1Column { get { return this.columndblAmount1; } }
            public global::System.Data.DataColumn strDescription2Column { get { return this.columnstrDescription2; } }
            public global::System.Data.DataColumn blnAdminCharge2Column { get { return this.columnblnAdminCharge2; } }
            public global::System.Data.DataColumn dblAmount2Column { get { return this.columndblAmount2; } }
            public global::System.Data.DataColumn strDescription3Column { get { return this.columnstrDescription3; } }
            public global::System.Data.DataColumn blnAdminCharge3Column { get { return this.columnblnAdminCharge3; } }
            public global::System.Data.DataColumn dblAmount3Column { get { return this.columndblAmount3; } }
            public global::System.Data.DataColumn strDescription4Column { get { return this.columnstrDescription4; } }
            public global::System.Data.DataColumn blnAdminCharge4Column { get { return this.columnblnAdminCharge4; } }
            public global::System.Data.DataColumn dblAmount4Column { get { return this.columndblAmount4; } }
            public global::System.Data.DataColumn strDescription5Column { get { return this.columnstrDescription5; } }
            public global::System.Data.DataColumn blnAdminCharge5Column { get { return this.columnblnAdminCharge5; } }
            public global::System.Data.DataColumn dblAmount5Column { get { return this.columndblAmount5; } }
            public global::System.Data.DataColumn strDescription6Column { get { return this.columnstrDescription6; } }
            public global::System.Data.DataColumn blnAdminCharge6Column { get { return this.columnblnAdminCharge6; } }
            public global::System.Data.DataColumn dblAmount6Column { get { return this.columndblAmount6; } }
            public global::System.Data.DataColumn strDescription7Column { get { return this.columnstrDescription7; } }
            public global::System.Data.DataColumn blnAdminCharge7Column { get { return this.columnblnAdminCharge7; } }
            public global::System.Data.DataColumn dblAmount7Column { get { return this.columndblAmount7; } }
            public global::System.Data.DataColumn dblCompanyMarginColumn { get { return this.columndblCompanyMargin; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempPayslipDeductionsRow this[int index] { get { return ((tblTempPayslipDeductionsRow)(this.Rows[index])); } }

            public void AddtblTempPayslipDeductionsRow(tblTempPayslipDeductionsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempPayslipDeductionsDataTable cln = ((tblTempPayslipDeductionsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempPayslipDeductionsDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempPayslipDeductions = base.Columns["lngPKTempPayslipDeductions"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columnlngPayWM = base.Columns["lngPayWM"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columndblRemainingDeductions = base.Columns["dblRemainingDeductions"];
                this.columnstrDescription1 = base.Columns["strDescription1"];
                this.columnblnAdminCharge1 = base.Columns["blnAdminCharge1"];
                this.columndblAmount1 = base.Columns["dblAmount1"];
                this.columnstrDescription2 = base.Columns["strDescription2"];
                this.columnblnAdminCharge2 = base.Columns["blnAdminCharge2"];
                this.columndblAmount2 = base.Columns["dblAmount2"];
                this.columnstrDescription3 = base.Columns["strDescription3"];
                this.columnblnAdminCharge3 = base.Columns["blnAdminCharge3"];
                this.columndblAmount3 = base.Columns["dblAmount3"];
                this.columnstrDescription4 = base.Columns["strDescription4"];
                this.columnblnAdminCharge4 = base.Columns["blnAdminCharge4"];
                this.columndblAmount4 = base.Columns["dblAmount4"];
                this.columnstrDescription5 = base.Columns["strDescription5"];
                this.columnblnAdminCharge5 = base.Columns["blnAdminCharge5"];
                this.columndblAmount5 = base.Columns["dblAmount5"];
                this.columnstrDescription6 = base.Columns["strDescription6"];
                this.columnblnAdminCharge6 = base.Columns["blnAdminCharge6"];
                this.columndblAmount6 = base.Columns["dblAmount6"];
                this.columnstrDescription7 = base.Columns["strDescription7"];
                this.columnblnAdminCharge7 = base.Columns["blnAdminCharge7"];
                this.columndblAmount7 = base.Columns["dblAmount7"];
                this.columndblCompanyMargin = base.Columns["dblCompanyMargin"];
            }

            private void InitClass() {
                this.columnlngPKTempPayslipDeductions = new global::System.Data.DataColumn("lngPKTempPayslipDeductions", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempPayslipDeductions);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columnlngPayWM = new global::System.Data.DataColumn("lngPayWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayWM);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columndblRemainingDeductions = new global::System.Data.DataColumn("dblRemainingDeductions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRemainingDeductions);
                this.columnstrDescription1 = new global::System.Data.DataColumn("strDescription1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription1);
                this.columnblnAdminCharge1 = new global::System.Data.DataColumn("blnAdminCharge1", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAdminCharge1);
                this.columndblAmount1 = new global::System.Data.DataColumn("dblAmount1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount1);
                this.columnstrDescription2 = new global::System.Data.DataColumn("strDescription2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription2);
                this.columnblnAdminCharge2 = new global::System.Data.DataColumn("blnAdminCharge2", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAdminCharge2);
                this.columndblAmount2 = new global::System.Data.DataColumn("dblAmount2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount2);
                this.columnstrDescription3 = new global::System.Data.DataColumn("strDescription3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription3);
                this.columnblnAdminCharge3 = new global::System.Data.DataColumn("blnAdminCharge3", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAdminCharge3);
                this.columndblAmount3 = new global::System.Data.DataColumn("dblAmount3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount3);
                this.columnstrDescription4 = new global::System.Data.DataColumn("strDescription4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription4);
                this.columnblnAdminCharge4 = new global::System.Data.DataColumn("blnAdminCharge4", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAdminCharge4);
                this.columndblAmount4 = new global::System.Data.DataColumn("dblAmount4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount4);
                this.columnstrDescription5 = new global::System.Data.DataColumn("strDescription5", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription5);
                this.columnblnAdminCharge5 = new global::System.Data.DataColumn("blnAdminCharge5", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAdminCharge5);
                this.columndblAmount5 = new global::System.Data.DataColumn("dblAmount5", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount5);
                this.columnstrDescription6 = new global::System.Data.DataColumn("strDescription6", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription6);
                this.columnblnAdminCharge6 = new global::System.Data.DataColumn("blnAdminCharge6", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAdminCharge6);
                this.columndblAmount6 = new global::System.Data.DataColumn("dblAmount6", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount6);
                this.columnstrDescription7 = new global::System.Data.DataColumn("strDescription7", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription7);
                this.columnblnAdminCharge7 = new global::System.Data.DataColumn("blnAdminCharge7", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAdminCharge7);
                this.columndblAmount7 = new global::System.Data.DataColumn("dblAmount7", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount7);
                this.columndblCompanyMargin = new global::System.Data.DataColumn("dblCompanyMargin", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCompanyMargin);
            }

            public tblTempPayslipDeductionsRow NewtblTempPayslipDeductionsRow() { return ((tblTempPayslipDeductionsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempPayslipDeductionsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempPayslipDeductionsRow); }
        }

        public partial class tblTempPayslipDeductionsRow : global::System.Data.DataRow {
            private tblTempPayslipDeductionsDataTable tabletblTempPayslipDeductions;

            internal tblTempPayslipDeductionsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempPayslipDeductions = ((tblTempPayslipDeductionsDataTable)(this.Table)); }

            public int lngPKTempPayslipDeductions {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipDeductions.lngPKTempPayslipDeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempPayslipDeductions' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.lngPKTempPayslipDeductionsColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipDeductions.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.lngFKUserColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipDeductions.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.lngFKPayColumn] = value; }
            }

            public int lngPayWM {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipDeductions.lngPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.lngPayWMColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipDeductions.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.lngFKEmployeeColumn] = value; }
            }

            public double dblRemainingDeductions {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipDeductions.dblRemainingDeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRemainingDeductions' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.dblRemainingDeductionsColumn] = value; }
            }

            public string strDescription1 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipDeductions.strDescription1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription1' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.strDescription1Column] = value; }
            }

            public bool blnAdminCharge1 {
                get {
                    try { return ((bool)(this[this.tabletblTempPayslipDeductions.blnAdminCharge1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAdminCharge1' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.blnAdminCharge1Column] = value; }
            }

            public double dblAmount1 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipDeductions.dblAmount1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount1' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.dblAmount1Column] = value; }
            }

            public string strDescription2 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipDeductions.strDescription2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription2' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.strDescription2Column] = value; }
            }

            public bool blnAdminCharge2 {
                get {
                    try { return ((bool)(this[this.tabletblTempPayslipDeductions.blnAdminCharge2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAdminCharge2' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.blnAdminCharge2Column] = value; }
            }

            public double dblAmount2 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipDeductions.dblAmount2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount2' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.dblAmount2Column] = value; }
            }

            public string strDescription3 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipDeductions.strDescription3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription3' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.strDescription3Column] = value; }
            }

            public bool blnAdminCharge3 {
                get {
                    try { return ((bool)(this[this.tabletblTempPayslipDeductions.blnAdminCharge3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAdminCharge3' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.blnAdminCharge3Column] = value; }
            }

            public double dblAmount3 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipDeductions.dblAmount3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount3' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.dblAmount3Column] = value; }
            }

            public string strDescription4 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipDeductions.strDescription4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription4' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.strDescription4Column] = value; }
            }

            public bool blnAdminCharge4 {
                get {
                    try { return ((bool)(this[this.tabletblTempPayslipDeductions.blnAdminCharge4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAdminCharge4' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.blnAdminCharge4Column] = value; }
            }

            public double dblAmount4 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipDeductions.dblAmount4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount4' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.dblAmount4Column] = value; }
            }

            public string strDescription5 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipDeductions.strDescription5Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription5' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.strDescription5Column] = value; }
            }

            public bool blnAdminCharge5 {
                get {
                    try { return ((bool)(this[this.tabletblTempPayslipDeductions.blnAdminCharge5Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAdminCharge5' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.blnAdminCharge5Column] = value; }
            }

            public double dblAmount5 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipDeductions.dblAmount5Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount5' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.dblAmount5Column] = value; }
            }

            public string strDescription6 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipDeductions.strDescription6Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription6' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.strDescription6Column] = value; }
            }

            public bool blnAdminCharge6 {
                get {
                    try { return ((bool)(this[this.tabletblTempPayslipDeductions.blnAdminCharge6Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAdminCharge6' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.blnAdminCharge6Column] = value; }
            }

            public double dblAmount6 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipDeductions.dblAmount6Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount6' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.dblAmount6Column] = value; }
            }

            public string strDescription7 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipDeductions.strDescription7Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription7' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.strDescription7Column] = value; }
            }

            public bool blnAdminCharge7 {
                get {
                    try { return ((bool)(this[this.tabletblTempPayslipDeductions.blnAdminCharge7Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAdminCharge7' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.blnAdminCharge7Column] = value; }
            }

            public double dblAmount7 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipDeductions.dblAmount7Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount7' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.dblAmount7Column] = value; }
            }

            public double dblCompanyMargin {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipDeductions.dblCompanyMarginColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCompanyMargin' in table 'tblTempPayslipDeductions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipDeductions.dblCompanyMarginColumn] = value; }
            }
        }
    }
}
