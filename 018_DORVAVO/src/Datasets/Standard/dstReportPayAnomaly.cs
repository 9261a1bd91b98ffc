// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstReportPayAnomaly : global::System.Data.DataSet {
        private tblReportPayAnomalyDataTable tabletblReportPayAnomaly;

        public dstReportPayAnomaly() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblReportPayAnomalyDataTable tblReportPayAnomaly { get { return this.tabletblReportPayAnomaly; } }

        public override global::System.Data.DataSet Clone() {
            dstReportPayAnomaly cln = ((dstReportPayAnomaly)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblReportPayAnomaly = ((tblReportPayAnomalyDataTable)(base.Tables["tblReportPayAnomaly"]));
            if ((this.tabletblReportPayAnomaly != null)) {
                this.tabletblReportPayAnomaly.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstReportPayAnomaly";
            this.tabletblReportPayAnomaly = new tblReportPayAnomalyDataTable();
            base.Tables.Add(this.tabletblReportPayAnomaly);
        }

        public partial class tblReportPayAnomalyDataTable : global::System.Data.TypedTableBase<tblReportPayAnomalyRow> {
            private global::System.Data.DataColumn columnlngPKReportPayAnomaly;
            private global::System.Data.DataColumn columnstrEmployee;
            private global::System.Data.DataColumn columnstrStaffNumber;
            private global::System.Data.DataColumn columnstrAnomaly;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrClientCode;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnstrCompNameExtended;

            public tblReportPayAnomalyDataTable() {
                this.TableName = "tblReportPayAnomaly";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKReportPayAnomalyColumn { get { return this.columnlngPKReportPayAnomaly; } }
            public global::System.Data.DataColumn strEmployeeColumn { get { return this.columnstrEmployee; } }
            public global::System.Data.DataColumn strStaffNumberColumn { get { return this.columnstrStaffNumber; } }
            public global::System.Data.DataColumn strAnomalyColumn { get { return this.columnstrAnomaly; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strClientCodeColumn { get { return this.columnstrClientCode; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn strCompNameExtendedColumn { get { return this.columnstrCompNameExtended; } }

            public int Count { get { return this.Rows.Count; } }

            public tblReportPayAnomalyRow this[int index] { get { return ((tblReportPayAnomalyRow)(this.Rows[index])); } }

            public void AddtblReportPayAnomalyRow(tblReportPayAnomalyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblReportPayAnomalyDataTable cln = ((tblReportPayAnomalyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblReportPayAnomalyDataTable(); }

            internal void InitVars() {
                this.columnlngPKReportPayAnomaly = base.Columns["lngPKReportPayAnomaly"];
                this.columnstrEmployee = base.Columns["strEmployee"];
                this.columnstrStaffNumber = base.Columns["strStaffNumber"];
                this.columnstrAnomaly = base.Columns["strAnomaly"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrClientCode = base.Columns["strClientCode"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnstrCompNameExtended = base.Columns["strCompNameExtended"];
            }

            private void InitClass() {
                this.columnlngPKReportPayAnomaly = new global::System.Data.DataColumn("lngPKReportPayAnomaly", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKReportPayAnomaly);
                this.columnstrEmployee = new global::System.Data.DataColumn("strEmployee", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployee);
                this.columnstrStaffNumber = new global::System.Data.DataColumn("strStaffNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStaffNumber);
                this.columnstrAnomaly = new global::System.Data.DataColumn("strAnomaly", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAnomaly);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrClientCode = new global::System.Data.DataColumn("strClientCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrClientCode);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnstrCompNameExtended = new global::System.Data.DataColumn("strCompNameExtended", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompNameExtended);
            }

            public tblReportPayAnomalyRow NewtblReportPayAnomalyRow() { return ((tblReportPayAnomalyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblReportPayAnomalyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblReportPayAnomalyRow); }
        }

        public partial class tblReportPayAnomalyRow : global::System.Data.DataRow {
            private tblReportPayAnomalyDataTable tabletblReportPayAnomaly;

            internal tblReportPayAnomalyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblReportPayAnomaly = ((tblReportPayAnomalyDataTable)(this.Table)); }

            public int lngPKReportPayAnomaly {
                get {
                    try { return ((int)(this[this.tabletblReportPayAnomaly.lngPKReportPayAnomalyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKReportPayAnomaly' in table 'tblReportPayAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportPayAnomaly.lngPKReportPayAnomalyColumn] = value; }
            }

            public string strEmployee {
                get {
                    try { return ((string)(this[this.tabletblReportPayAnomaly.strEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployee' in table 'tblReportPayAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportPayAnomaly.strEmployeeColumn] = value; }
            }

            public string strStaffNumber {
                get {
                    try { return ((string)(this[this.tabletblReportPayAnomaly.strStaffNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStaffNumber' in table 'tblReportPayAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportPayAnomaly.strStaffNumberColumn] = value; }
            }

            public string strAnomaly {
                get {
                    try { return ((string)(this[this.tabletblReportPayAnomaly.strAnomalyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAnomaly' in table 'tblReportPayAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportPayAnomaly.strAnomalyColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tabletblReportPayAnomaly.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'tblReportPayAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportPayAnomaly.strCompanyNameColumn] = value; }
            }

            public string strClientCode {
                get {
                    try { return ((string)(this[this.tabletblReportPayAnomaly.strClientCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strClientCode' in table 'tblReportPayAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportPayAnomaly.strClientCodeColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblReportPayAnomaly.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblReportPayAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportPayAnomaly.lngFKUserColumn] = value; }
            }

            public string strCompNameExtended {
                get {
                    try { return ((string)(this[this.tabletblReportPayAnomaly.strCompNameExtendedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompNameExtended' in table 'tblReportPayAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportPayAnomaly.strCompNameExtendedColumn] = value; }
            }
        }
    }
}
