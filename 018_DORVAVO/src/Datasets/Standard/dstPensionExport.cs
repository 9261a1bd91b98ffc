// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPensionExport : global::System.Data.DataSet {
        private tblPensionExportDataTable tabletblPensionExport;

        public dstPensionExport() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPensionExportDataTable tblPensionExport { get { return this.tabletblPensionExport; } }

        public override global::System.Data.DataSet Clone() {
            dstPensionExport cln = ((dstPensionExport)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPensionExport = ((tblPensionExportDataTable)(base.Tables["tblPensionExport"]));
            if ((this.tabletblPensionExport != null)) {
                this.tabletblPensionExport.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPensionExport";
            this.tabletblPensionExport = new tblPensionExportDataTable();
            base.Tables.Add(this.tabletblPensionExport);
        }

        public partial class tblPensionExportDataTable : global::System.Data.TypedTableBase<tblPensionExportRow> {
            private global::System.Data.DataColumn columnlngPKPensionExport;
            private global::System.Data.DataColumn columnlngFKBeneficiary;
            private global::System.Data.DataColumn columnstrFileDefinitionName;
            private global::System.Data.DataColumn columnstrSQL;
            private global::System.Data.DataColumn columnstrExportFolder;
            private global::System.Data.DataColumn columnstrDelimiter;
            private global::System.Data.DataColumn columnstrSourceQuery;
            private global::System.Data.DataColumn columnstrSQLHeader;
            private global::System.Data.DataColumn columnstrSQLTrailer;
            private global::System.Data.DataColumn columnstrSQLFrom;
            private global::System.Data.DataColumn columnstrSQLWhere;
            private global::System.Data.DataColumn columnstrSQLOrderBy;
            private global::System.Data.DataColumn columnstrSQLGroupBy;
            private global::System.Data.DataColumn columnblnUseStaffNo;

            public tblPensionExportDataTable() {
                this.TableName = "tblPensionExport";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPensionExportColumn { get { return this.columnlngPKPensionExport; } }
            public global::System.Data.DataColumn lngFKBeneficiaryColumn { get { return this.columnlngFKBeneficiary; } }
            public global::System.Data.DataColumn strFileDefinitionNameColumn { get { return this.columnstrFileDefinitionName; } }
            public global::System.Data.DataColumn strSQLColumn { get { return this.columnstrSQL; } }
            public global::System.Data.DataColumn strExportFolderColumn { get { return this.columnstrExportFolder; } }
            public global::System.Data.DataColumn strDelimiterColumn { get { return this.columnstrDelimiter; } }
            public global::System.Data.DataColumn strSourceQueryColumn { get { return this.columnstrSourceQuery; } }
            public global::System.Data.DataColumn strSQLHeaderColumn { get { return this.columnstrSQLHeader; } }
            public global::System.Data.DataColumn strSQLTrailerColumn { get { return this.columnstrSQLTrailer; } }
            public global::System.Data.DataColumn strSQLFromColumn { get { return this.columnstrSQLFrom; } }
            public global::System.Data.DataColumn strSQLWhereColumn { get { return this.columnstrSQLWhere; } }
            public global::System.Data.DataColumn strSQLOrderByColumn { get { return this.columnstrSQLOrderBy; } }
            public global::System.Data.DataColumn strSQLGroupByColumn { get { return this.columnstrSQLGroupBy; } }
            public global::System.Data.DataColumn blnUseStaffNoColumn { get { return this.columnblnUseStaffNo; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPensionExportRow this[int index] { get { return ((tblPensionExportRow)(this.Rows[index])); } }

            public void AddtblPensionExportRow(tblPensionExportRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPensionExportDataTable cln = ((tblPensionExportDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPensionExportDataTable(); }

            internal void InitVars() {
                this.columnlngPKPensionExport = base.Columns["lngPKPensionExport"];
                this.columnlngFKBeneficiary = base.Columns["lngFKBeneficiary"];
                this.columnstrFileDefinitionName = base.Columns["strFileDefinitionName"];
                this.columnstrSQL = base.Columns["strSQL"];
                this.columnstrExportFolder = base.Columns["strExportFolder"];
                this.columnstrDelimiter = base.Columns["strDelimiter"];
                this.columnstrSourceQuery = base.Columns["strSourceQuery"];
                this.columnstrSQLHeader = base.Columns["strSQLHeader"];
                this.columnstrSQLTrailer = base.Columns["strSQLTrailer"];
                this.columnstrSQLFrom = base.Columns["strSQLFrom"];
                this.columnstrSQLWhere = base.Columns["strSQLWhere"];
                this.columnstrSQLOrderBy = base.Columns["strSQLOrderBy"];
                this.columnstrSQLGroupBy = base.Columns["strSQLGroupBy"];
                this.columnblnUseStaffNo = base.Columns["blnUseStaffNo"];
            }

            private void InitClass() {
                this.columnlngPKPensionExport = new global::System.Data.DataColumn("lngPKPensionExport", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionExport);
                this.columnlngFKBeneficiary = new global::System.Data.DataColumn("lngFKBeneficiary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBeneficiary);
                this.columnstrFileDefinitionName = new global::System.Data.DataColumn("strFileDefinitionName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFileDefinitionName);
                this.columnstrSQL = new global::System.Data.DataColumn("strSQL", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSQL);
                this.columnstrExportFolder = new global::System.Data.DataColumn("strExportFolder", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrExportFolder);
                this.columnstrDelimiter = new global::System.Data.DataColumn("strDelimiter", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDelimiter);
                this.columnstrSourceQuery = new global::System.Data.DataColumn("strSourceQuery", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSourceQuery);
                this.columnstrSQLHeader = new global::System.Data.DataColumn("strSQLHeader", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSQLHeader);
                this.columnstrSQLTrailer = new global::System.Data.DataColumn("strSQLTrailer", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSQLTrailer);
                this.columnstrSQLFrom = new global::System.Data.DataColumn("strSQLFrom", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSQLFrom);
                this.columnstrSQLWhere = new global::System.Data.DataColumn("strSQLWhere", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSQLWhere);
                this.columnstrSQLOrderBy = new global::System.Data.DataColumn("strSQLOrderBy", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSQLOrderBy);
                this.columnstrSQLGroupBy = new global::System.Data.DataColumn("strSQLGroupBy", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSQLGroupBy);
                this.columnblnUseStaffNo = new global::System.Data.DataColumn("blnUseStaffNo", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnUseStaffNo);
            }

            public tblPensionExportRow NewtblPensionExportRow() { return ((tblPensionExportRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPensionExportRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPensionExportRow); }
        }

        public partial class tblPensionExportRow : global::System.Data.DataRow {
            private tblPensionExportDataTable tabletblPensionExport;

            internal tblPensionExportRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPensionExport = ((tblPensionExportDataTable)(this.Table)); }

            public int lngPKPensionExport {
                get {
                    try { return ((int)(this[this.tabletblPensionExport.lngPKPensionExportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionExport' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.lngPKPensionExportColumn] = value; }
            }

            public int lngFKBeneficiary {
                get {
                    try { return ((int)(this[this.tabletblPensionExport.lngFKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBeneficiary' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.lngFKBeneficiaryColumn] = value; }
            }

            public string strFileDefinitionName {
                get {
                    try { return ((string)(this[this.tabletblPensionExport.strFileDefinitionNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFileDefinitionName' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.strFileDefinitionNameColumn] = value; }
            }

            public string strSQL {
                get {
                    try { return ((string)(this[this.tabletblPensionExport.strSQLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSQL' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.strSQLColumn] = value; }
            }

            public string strExportFolder {
                get {
                    try { return ((string)(this[this.tabletblPensionExport.strExportFolderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strExportFolder' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.strExportFolderColumn] = value; }
            }

            public string strDelimiter {
                get {
                    try { return ((string)(this[this.tabletblPensionExport.strDelimiterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDelimiter' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.strDelimiterColumn] = value; }
            }

            public string strSourceQuery {
                get {
                    try { return ((string)(this[this.tabletblPensionExport.strSourceQueryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSourceQuery' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.strSourceQueryColumn] = value; }
            }

            public string strSQLHeader {
                get {
                    try { return ((string)(this[this.tabletblPensionExport.strSQLHeaderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSQLHeader' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.strSQLHeaderColumn] = value; }
            }

            public string strSQLTrailer {
                get {
                    try { return ((string)(this[this.tabletblPensionExport.strSQLTrailerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSQLTrailer' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.strSQLTrailerColumn] = value; }
            }

            public string strSQLFrom {
                get {
                    try { return ((string)(this[this.tabletblPensionExport.strSQLFromColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSQLFrom' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.strSQLFromColumn] = value; }
            }

            public string strSQLWhere {
                get {
                    try { return ((string)(this[this.tabletblPensionExport.strSQLWhereColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSQLWhere' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.strSQLWhereColumn] = value; }
            }

            public string strSQLOrderBy {
                get {
                    try { return ((string)(this[this.tabletblPensionExport.strSQLOrderByColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSQLOrderBy' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.strSQLOrderByColumn] = value; }
            }

            public string strSQLGroupBy {
                get {
                    try { return ((string)(this[this.tabletblPensionExport.strSQLGroupByColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSQLGroupBy' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.strSQLGroupByColumn] = value; }
            }

            public bool blnUseStaffNo {
                get {
                    try { return ((bool)(this[this.tabletblPensionExport.blnUseStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUseStaffNo' in table 'tblPensionExport' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExport.blnUseStaffNoColumn] = value; }
            }
        }
    }
}
