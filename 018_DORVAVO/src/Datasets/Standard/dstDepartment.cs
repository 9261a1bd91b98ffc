// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstDepartment : global::System.Data.DataSet {
        private tblDepartmentDataTable tabletblDepartment;

        public dstDepartment() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblDepartmentDataTable tblDepartment { get { return this.tabletblDepartment; } }

        public override global::System.Data.DataSet Clone() {
            dstDepartment cln = ((dstDepartment)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblDepartment = ((tblDepartmentDataTable)(base.Tables["tblDepartment"]));
            if ((this.tabletblDepartment != null)) {
                this.tabletblDepartment.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstDepartment";
            this.tabletblDepartment = new tblDepartmentDataTable();
            base.Tables.Add(this.tabletblDepartment);
        }

        public partial class tblDepartmentDataTable : global::System.Data.TypedTableBase<tblDepartmentRow> {
            private global::System.Data.DataColumn columnlngPKDepartment;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrDepartmentName;
            private global::System.Data.DataColumn columnstrShortCode;
            private global::System.Data.DataColumn columnstrDepartmentGLCode;
            private global::System.Data.DataColumn columnlngWPKDepartment;
            private global::System.Data.DataColumn columnlngenmPortalStatus;

            public tblDepartmentDataTable() {
                this.TableName = "tblDepartment";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKDepartmentColumn { get { return this.columnlngPKDepartment; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strDepartmentNameColumn { get { return this.columnstrDepartmentName; } }
            public global::System.Data.DataColumn strShortCodeColumn { get { return this.columnstrShortCode; } }
            public global::System.Data.DataColumn strDepartmentGLCodeColumn { get { return this.columnstrDepartmentGLCode; } }
            public global::System.Data.DataColumn lngWPKDepartmentColumn { get { return this.columnlngWPKDepartment; } }
            public global::System.Data.DataColumn lngenmPortalStatusColumn { get { return this.columnlngenmPortalStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblDepartmentRow this[int index] { get { return ((tblDepartmentRow)(this.Rows[index])); } }

            public void AddtblDepartmentRow(tblDepartmentRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblDepartmentDataTable cln = ((tblDepartmentDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblDepartmentDataTable(); }

            internal void InitVars() {
                this.columnlngPKDepartment = base.Columns["lngPKDepartment"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrDepartmentName = base.Columns["strDepartmentName"];
                this.columnstrShortCode = base.Columns["strShortCode"];
                this.columnstrDepartmentGLCode = base.Columns["strDepartmentGLCode"];
                this.columnlngWPKDepartment = base.Columns["lngWPKDepartment"];
                this.columnlngenmPortalStatus = base.Columns["lngenmPortalStatus"];
            }

            private void InitClass() {
                this.columnlngPKDepartment = new global::System.Data.DataColumn("lngPKDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKDepartment);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrDepartmentName = new global::System.Data.DataColumn("strDepartmentName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDepartmentName);
                this.columnstrShortCode = new global::System.Data.DataColumn("strShortCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrShortCode);
                this.columnstrDepartmentGLCode = new global::System.Data.DataColumn("strDepartmentGLCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDepartmentGLCode);
                this.columnlngWPKDepartment = new global::System.Data.DataColumn("lngWPKDepartment", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKDepartment);
                this.columnlngenmPortalStatus = new global::System.Data.DataColumn("lngenmPortalStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalStatus);
            }

            public tblDepartmentRow NewtblDepartmentRow() { return ((tblDepartmentRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblDepartmentRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblDepartmentRow); }
        }

        public partial class tblDepartmentRow : global::System.Data.DataRow {
            private tblDepartmentDataTable tabletblDepartment;

            internal tblDepartmentRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblDepartment = ((tblDepartmentDataTable)(this.Table)); }

            public int lngPKDepartment {
                get {
                    try { return ((int)(this[this.tabletblDepartment.lngPKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKDepartment' in table 'tblDepartment' is DBNull.", e); }
                }
                set { this[this.tabletblDepartment.lngPKDepartmentColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblDepartment.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblDepartment' is DBNull.", e); }
                }
                set { this[this.tabletblDepartment.lngFKCompanyColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblDepartment.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblDepartment' is DBNull.", e); }
                }
                set { this[this.tabletblDepartment.blnModifiableColumn] = value; }
            }

            public string strDepartmentName {
                get {
                    try { return ((string)(this[this.tabletblDepartment.strDepartmentNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDepartmentName' in table 'tblDepartment' is DBNull.", e); }
                }
                set { this[this.tabletblDepartment.strDepartmentNameColumn] = value; }
            }

            public string strShortCode {
                get {
                    try { return ((string)(this[this.tabletblDepartment.strShortCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strShortCode' in table 'tblDepartment' is DBNull.", e); }
                }
                set { this[this.tabletblDepartment.strShortCodeColumn] = value; }
            }

            public string strDepartmentGLCode {
                get {
                    try { return ((string)(this[this.tabletblDepartment.strDepartmentGLCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDepartmentGLCode' in table 'tblDepartment' is DBNull.", e); }
                }
                set { this[this.tabletblDepartment.strDepartmentGLCodeColumn] = value; }
            }

            public long lngWPKDepartment {
                get {
                    try { return ((long)(this[this.tabletblDepartment.lngWPKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKDepartment' in table 'tblDepartment' is DBNull.", e); }
                }
                set { this[this.tabletblDepartment.lngWPKDepartmentColumn] = value; }
            }

            public int lngenmPortalStatus {
                get {
                    try { return ((int)(this[this.tabletblDepartment.lngenmPortalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalStatus' in table 'tblDepartment' is DBNull.", e); }
                }
                set { this[this.tabletblDepartment.lngenmPortalStatusColumn] = value; }
            }
        }
    }
}
