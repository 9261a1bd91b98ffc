// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLocation : global::System.Data.DataSet {
        private tblLocationDataTable tabletblLocation;

        public dstLocation() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLocationDataTable tblLocation { get { return this.tabletblLocation; } }

        public override global::System.Data.DataSet Clone() {
            dstLocation cln = ((dstLocation)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLocation = ((tblLocationDataTable)(base.Tables["tblLocation"]));
            if ((this.tabletblLocation != null)) {
                this.tabletblLocation.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLocation";
            this.tabletblLocation = new tblLocationDataTable();
            base.Tables.Add(this.tabletblLocation);
        }

        public partial class tblLocationDataTable : global::System.Data.TypedTableBase<tblLocationRow> {
            private global::System.Data.DataColumn columnlngPKLocation;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrLocationName;
            private global::System.Data.DataColumn columnstrShortCode;
            private global::System.Data.DataColumn columnstrLocationGLCode;
            private global::System.Data.DataColumn columnlngWPKLocation;
            private global::System.Data.DataColumn columnlngenmPortalStatus;

            public tblLocationDataTable() {
                this.TableName = "tblLocation";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLocationColumn { get { return this.columnlngPKLocation; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strLocationNameColumn { get { return this.columnstrLocationName; } }
            public global::System.Data.DataColumn strShortCodeColumn { get { return this.columnstrShortCode; } }
            public global::System.Data.DataColumn strLocationGLCodeColumn { get { return this.columnstrLocationGLCode; } }
            public global::System.Data.DataColumn lngWPKLocationColumn { get { return this.columnlngWPKLocation; } }
            public global::System.Data.DataColumn lngenmPortalStatusColumn { get { return this.columnlngenmPortalStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLocationRow this[int index] { get { return ((tblLocationRow)(this.Rows[index])); } }

            public void AddtblLocationRow(tblLocationRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLocationDataTable cln = ((tblLocationDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLocationDataTable(); }

            internal void InitVars() {
                this.columnlngPKLocation = base.Columns["lngPKLocation"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrLocationName = base.Columns["strLocationName"];
                this.columnstrShortCode = base.Columns["strShortCode"];
                this.columnstrLocationGLCode = base.Columns["strLocationGLCode"];
                this.columnlngWPKLocation = base.Columns["lngWPKLocation"];
                this.columnlngenmPortalStatus = base.Columns["lngenmPortalStatus"];
            }

            private void InitClass() {
                this.columnlngPKLocation = new global::System.Data.DataColumn("lngPKLocation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLocation);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrLocationName = new global::System.Data.DataColumn("strLocationName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLocationName);
                this.columnstrShortCode = new global::System.Data.DataColumn("strShortCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrShortCode);
                this.columnstrLocationGLCode = new global::System.Data.DataColumn("strLocationGLCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLocationGLCode);
                this.columnlngWPKLocation = new global::System.Data.DataColumn("lngWPKLocation", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKLocation);
                this.columnlngenmPortalStatus = new global::System.Data.DataColumn("lngenmPortalStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalStatus);
            }

            public tblLocationRow NewtblLocationRow() { return ((tblLocationRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLocationRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLocationRow); }
        }

        public partial class tblLocationRow : global::System.Data.DataRow {
            private tblLocationDataTable tabletblLocation;

            internal tblLocationRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLocation = ((tblLocationDataTable)(this.Table)); }

            public int lngPKLocation {
                get {
                    try { return ((int)(this[this.tabletblLocation.lngPKLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLocation' in table 'tblLocation' is DBNull.", e); }
                }
                set { this[this.tabletblLocation.lngPKLocationColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblLocation.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblLocation' is DBNull.", e); }
                }
                set { this[this.tabletblLocation.lngFKCompanyColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblLocation.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblLocation' is DBNull.", e); }
                }
                set { this[this.tabletblLocation.blnModifiableColumn] = value; }
            }

            public string strLocationName {
                get {
                    try { return ((string)(this[this.tabletblLocation.strLocationNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLocationName' in table 'tblLocation' is DBNull.", e); }
                }
                set { this[this.tabletblLocation.strLocationNameColumn] = value; }
            }

            public string strShortCode {
                get {
                    try { return ((string)(this[this.tabletblLocation.strShortCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strShortCode' in table 'tblLocation' is DBNull.", e); }
                }
                set { this[this.tabletblLocation.strShortCodeColumn] = value; }
            }

            public string strLocationGLCode {
                get {
                    try { return ((string)(this[this.tabletblLocation.strLocationGLCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLocationGLCode' in table 'tblLocation' is DBNull.", e); }
                }
                set { this[this.tabletblLocation.strLocationGLCodeColumn] = value; }
            }

            public long lngWPKLocation {
                get {
                    try { return ((long)(this[this.tabletblLocation.lngWPKLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKLocation' in table 'tblLocation' is DBNull.", e); }
                }
                set { this[this.tabletblLocation.lngWPKLocationColumn] = value; }
            }

            public int lngenmPortalStatus {
                get {
                    try { return ((int)(this[this.tabletblLocation.lngenmPortalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalStatus' in table 'tblLocation' is DBNull.", e); }
                }
                set { this[this.tabletblLocation.lngenmPortalStatusColumn] = value; }
            }
        }
    }
}
