// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstUserCompany : global::System.Data.DataSet {
        private tblUserCompanyDataTable tabletblUserCompany;

        public dstUserCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblUserCompanyDataTable tblUserCompany { get { return this.tabletblUserCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstUserCompany cln = ((dstUserCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblUserCompany = ((tblUserCompanyDataTable)(base.Tables["tblUserCompany"]));
            if ((this.tabletblUserCompany != null)) {
                this.tabletblUserCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstUserCompany";
            this.tabletblUserCompany = new tblUserCompanyDataTable();
            base.Tables.Add(this.tabletblUserCompany);
        }

        public partial class tblUserCompanyDataTable : global::System.Data.TypedTableBase<tblUserCompanyRow> {
            private global::System.Data.DataColumn columnlngPKUserCompany;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnblnEmployeeView;
            private global::System.Data.DataColumn columnblnEmployeeEdit;
            private global::System.Data.DataColumn columnblnEmployeeBackProcess;
            private global::System.Data.DataColumn columnblnEmployeeDelete;
            private global::System.Data.DataColumn columnblnCompanyView;
            private global::System.Data.DataColumn columnblnCompanyEdit;
            private global::System.Data.DataColumn columnlngRTIActionAfterPayslip;
            private global::System.Data.DataColumn columnlngRTIActionAfterP32;

            public tblUserCompanyDataTable() {
                this.TableName = "tblUserCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKUserCompanyColumn { get { return this.columnlngPKUserCompany; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn blnEmployeeViewColumn { get { return this.columnblnEmployeeView; } }
            public global::System.Data.DataColumn blnEmployeeEditColumn { get { return this.columnblnEmployeeEdit; } }
            public global::System.Data.DataColumn blnEmployeeBackProcessColumn { get { return this.columnblnEmployeeBackProcess; } }
            public global::System.Data.DataColumn blnEmployeeDeleteColumn { get { return this.columnblnEmployeeDelete; } }
            public global::System.Data.DataColumn blnCompanyViewColumn { get { return this.columnblnCompanyView; } }
            public global::System.Data.DataColumn blnCompanyEditColumn { get { return this.columnblnCompanyEdit; } }
            public global::System.Data.DataColumn lngRTIActionAfterPayslipColumn { get { return this.columnlngRTIActionAfterPayslip; } }
            public global::System.Data.DataColumn lngRTIActionAfterP32Column { get { return this.columnlngRTIActionAfterP32; } }

            public int Count { get { return this.Rows.Count; } }

            public tblUserCompanyRow this[int index] { get { return ((tblUserCompanyRow)(this.Rows[index])); } }

            public void AddtblUserCompanyRow(tblUserCompanyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblUserCompanyDataTable cln = ((tblUserCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblUserCompanyDataTable(); }

            internal void InitVars() {
                this.columnlngPKUserCompany = base.Columns["lngPKUserCompany"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnblnEmployeeView = base.Columns["blnEmployeeView"];
                this.columnblnEmployeeEdit = base.Columns["blnEmployeeEdit"];
                this.columnblnEmployeeBackProcess = base.Columns["blnEmployeeBackProcess"];
                this.columnblnEmployeeDelete = base.Columns["blnEmployeeDelete"];
                this.columnblnCompanyView = base.Columns["blnCompanyView"];
                this.columnblnCompanyEdit = base.Columns["blnCompanyEdit"];
                this.columnlngRTIActionAfterPayslip = base.Columns["lngRTIActionAfterPayslip"];
                this.columnlngRTIActionAfterP32 = base.Columns["lngRTIActionAfterP32"];
            }

            private void InitClass() {
                this.columnlngPKUserCompany = new global::System.Data.DataColumn("lngPKUserCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKUserCompany);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnblnEmployeeView = new global::System.Data.DataColumn("blnEmployeeView", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployeeView);
                this.columnblnEmployeeEdit = new global::System.Data.DataColumn("blnEmployeeEdit", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployeeEdit);
                this.columnblnEmployeeBackProcess = new global::System.Data.DataColumn("blnEmployeeBackProcess", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployeeBackProcess);
                this.columnblnEmployeeDelete = new global::System.Data.DataColumn("blnEmployeeDelete", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployeeDelete);
                this.columnblnCompanyView = new global::System.Data.DataColumn("blnCompanyView", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCompanyView);
                this.columnblnCompanyEdit = new global::System.Data.DataColumn("blnCompanyEdit", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCompanyEdit);
                this.columnlngRTIActionAfterPayslip = new global::System.Data.DataColumn("lngRTIActionAfterPayslip", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngRTIActionAfterPayslip);
                this.columnlngRTIActionAfterP32 = new global::System.Data.DataColumn("lngRTIActionAfterP32", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngRTIActionAfterP32);
            }

            public tblUserCompanyRow NewtblUserCompanyRow() { return ((tblUserCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblUserCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblUserCompanyRow); }
        }

        public partial class tblUserCompanyRow : global::System.Data.DataRow {
            private tblUserCompanyDataTable tabletblUserCompany;

            internal tblUserCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblUserCompany = ((tblUserCompanyDataTable)(this.Table)); }

            public int lngPKUserCompany {
                get {
                    try { return ((int)(this[this.tabletblUserCompany.lngPKUserCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKUserCompany' in table 'tblUserCompany' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompany.lngPKUserCompanyColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblUserCompany.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblUserCompany' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompany.lngFKUserColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblUserCompany.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblUserCompany' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompany.lngFKCompanyColumn] = value; }
            }

            public bool blnEmployeeView {
                get {
                    try { return ((bool)(this[this.tabletblUserCompany.blnEmployeeViewColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployeeView' in table 'tblUserCompany' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompany.blnEmployeeViewColumn] = value; }
            }

            public bool blnEmployeeEdit {
                get {
                    try { return ((bool)(this[this.tabletblUserCompany.blnEmployeeEditColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployeeEdit' in table 'tblUserCompany' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompany.blnEmployeeEditColumn] = value; }
            }

            public bool blnEmployeeBackProcess {
                get {
                    try { return ((bool)(this[this.tabletblUserCompany.blnEmployeeBackProcessColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployeeBackProcess' in table 'tblUserCompany' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompany.blnEmployeeBackProcessColumn] = value; }
            }

            public bool blnEmployeeDelete {
                get {
                    try { return ((bool)(this[this.tabletblUserCompany.blnEmployeeDeleteColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployeeDelete' in table 'tblUserCompany' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompany.blnEmployeeDeleteColumn] = value; }
            }

            public bool blnCompanyView {
                get {
                    try { return ((bool)(this[this.tabletblUserCompany.blnCompanyViewColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCompanyView' in table 'tblUserCompany' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompany.blnCompanyViewColumn] = value; }
            }

            public bool blnCompanyEdit {
                get {
                    try { return ((bool)(this[this.tabletblUserCompany.blnCompanyEditColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCompanyEdit' in table 'tblUserCompany' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompany.blnCompanyEditColumn] = value; }
            }

            public int lngRTIActionAfterPayslip {
                get {
                    try { return ((int)(this[this.tabletblUserCompany.lngRTIActionAfterPayslipColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngRTIActionAfterPayslip' in table 'tblUserCompany' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompany.lngRTIActionAfterPayslipColumn] = value; }
            }

            public int lngRTIActionAfterP32 {
                get {
                    try { return ((int)(this[this.tabletblUserCompany.lngRTIActionAfterP32Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngRTIActionAfterP32' in table 'tblUserCompany' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompany.lngRTIActionAfterP32Column] = value; }
            }
        }
    }
}
