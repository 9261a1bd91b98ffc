// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstDivision : global::System.Data.DataSet {
        private tblDivisionDataTable tabletblDivision;

        public dstDivision() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblDivisionDataTable tblDivision { get { return this.tabletblDivision; } }

        public override global::System.Data.DataSet Clone() {
            dstDivision cln = ((dstDivision)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblDivision = ((tblDivisionDataTable)(base.Tables["tblDivision"]));
            if ((this.tabletblDivision != null)) {
                this.tabletblDivision.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstDivision";
            this.tabletblDivision = new tblDivisionDataTable();
            base.Tables.Add(this.tabletblDivision);
        }

        public partial class tblDivisionDataTable : global::System.Data.TypedTableBase<tblDivisionRow> {
            private global::System.Data.DataColumn columnlngPKDivision;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrDivisionName;
            private global::System.Data.DataColumn columnstrShortCode;
            private global::System.Data.DataColumn columnstrDivisionGLCode;
            private global::System.Data.DataColumn columnstrLogoLocation;
            private global::System.Data.DataColumn columnimgLogo;
            private global::System.Data.DataColumn columnlngWPKDivision;
            private global::System.Data.DataColumn columnlngenmPortalStatus;

            public tblDivisionDataTable() {
                this.TableName = "tblDivision";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKDivisionColumn { get { return this.columnlngPKDivision; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strDivisionNameColumn { get { return this.columnstrDivisionName; } }
            public global::System.Data.DataColumn strShortCodeColumn { get { return this.columnstrShortCode; } }
            public global::System.Data.DataColumn strDivisionGLCodeColumn { get { return this.columnstrDivisionGLCode; } }
            public global::System.Data.DataColumn strLogoLocationColumn { get { return this.columnstrLogoLocation; } }
            public global::System.Data.DataColumn imgLogoColumn { get { return this.columnimgLogo; } }
            public global::System.Data.DataColumn lngWPKDivisionColumn { get { return this.columnlngWPKDivision; } }
            public global::System.Data.DataColumn lngenmPortalStatusColumn { get { return this.columnlngenmPortalStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblDivisionRow this[int index] { get { return ((tblDivisionRow)(this.Rows[index])); } }

            public void AddtblDivisionRow(tblDivisionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblDivisionDataTable cln = ((tblDivisionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblDivisionDataTable(); }

            internal void InitVars() {
                this.columnlngPKDivision = base.Columns["lngPKDivision"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrDivisionName = base.Columns["strDivisionName"];
                this.columnstrShortCode = base.Columns["strShortCode"];
                this.columnstrDivisionGLCode = base.Columns["strDivisionGLCode"];
                this.columnstrLogoLocation = base.Columns["strLogoLocation"];
                this.columnimgLogo = base.Columns["imgLogo"];
                this.columnlngWPKDivision = base.Columns["lngWPKDivision"];
                this.columnlngenmPortalStatus = base.Columns["lngenmPortalStatus"];
            }

            private void InitClass() {
                this.columnlngPKDivision = new global::System.Data.DataColumn("lngPKDivision", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKDivision);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrDivisionName = new global::System.Data.DataColumn("strDivisionName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDivisionName);
                this.columnstrShortCode = new global::System.Data.DataColumn("strShortCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrShortCode);
                this.columnstrDivisionGLCode = new global::System.Data.DataColumn("strDivisionGLCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDivisionGLCode);
                this.columnstrLogoLocation = new global::System.Data.DataColumn("strLogoLocation", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLogoLocation);
                this.columnimgLogo = new global::System.Data.DataColumn("imgLogo", typeof(byte[]), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnimgLogo);
                this.columnlngWPKDivision = new global::System.Data.DataColumn("lngWPKDivision", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKDivision);
                this.columnlngenmPortalStatus = new global::System.Data.DataColumn("lngenmPortalStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalStatus);
            }

            public tblDivisionRow NewtblDivisionRow() { return ((tblDivisionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblDivisionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblDivisionRow); }
        }

        public partial class tblDivisionRow : global::System.Data.DataRow {
            private tblDivisionDataTable tabletblDivision;

            internal tblDivisionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblDivision = ((tblDivisionDataTable)(this.Table)); }

            public int lngPKDivision {
                get {
                    try { return ((int)(this[this.tabletblDivision.lngPKDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKDivision' in table 'tblDivision' is DBNull.", e); }
                }
                set { this[this.tabletblDivision.lngPKDivisionColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblDivision.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblDivision' is DBNull.", e); }
                }
                set { this[this.tabletblDivision.lngFKCompanyColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblDivision.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblDivision' is DBNull.", e); }
                }
                set { this[this.tabletblDivision.blnModifiableColumn] = value; }
            }

            public string strDivisionName {
                get {
                    try { return ((string)(this[this.tabletblDivision.strDivisionNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDivisionName' in table 'tblDivision' is DBNull.", e); }
                }
                set { this[this.tabletblDivision.strDivisionNameColumn] = value; }
            }

            public string strShortCode {
                get {
                    try { return ((string)(this[this.tabletblDivision.strShortCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strShortCode' in table 'tblDivision' is DBNull.", e); }
                }
                set { this[this.tabletblDivision.strShortCodeColumn] = value; }
            }

            public string strDivisionGLCode {
                get {
                    try { return ((string)(this[this.tabletblDivision.strDivisionGLCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDivisionGLCode' in table 'tblDivision' is DBNull.", e); }
                }
                set { this[this.tabletblDivision.strDivisionGLCodeColumn] = value; }
            }

            public string strLogoLocation {
                get {
                    try { return ((string)(this[this.tabletblDivision.strLogoLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLogoLocation' in table 'tblDivision' is DBNull.", e); }
                }
                set { this[this.tabletblDivision.strLogoLocationColumn] = value; }
            }

            public byte[] imgLogo {
                get {
                    try { return ((byte[])(this[this.tabletblDivision.imgLogoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'imgLogo' in table 'tblDivision' is DBNull.", e); }
                }
                set { this[this.tabletblDivision.imgLogoColumn] = value; }
            }

            public long lngWPKDivision {
                get {
                    try { return ((long)(this[this.tabletblDivision.lngWPKDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKDivision' in table 'tblDivision' is DBNull.", e); }
                }
                set { this[this.tabletblDivision.lngWPKDivisionColumn] = value; }
            }

            public int lngenmPortalStatus {
                get {
                    try { return ((int)(this[this.tabletblDivision.lngenmPortalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalStatus' in table 'tblDivision' is DBNull.", e); }
                }
                set { this[this.tabletblDivision.lngenmPortalStatusColumn] = value; }
            }
        }
    }
}
