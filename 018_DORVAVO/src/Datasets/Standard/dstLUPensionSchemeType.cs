// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUPensionSchemeType : global::System.Data.DataSet {
        private tblLUPensionSchemeTypeDataTable tabletblLUPensionSchemeType;

        public dstLUPensionSchemeType() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUPensionSchemeTypeDataTable tblLUPensionSchemeType { get { return this.tabletblLUPensionSchemeType; } }

        public override global::System.Data.DataSet Clone() {
            dstLUPensionSchemeType cln = ((dstLUPensionSchemeType)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUPensionSchemeType = ((tblLUPensionSchemeTypeDataTable)(base.Tables["tblLUPensionSchemeType"]));
            if ((this.tabletblLUPensionSchemeType != null)) {
                this.tabletblLUPensionSchemeType.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUPensionSchemeType";
            this.tabletblLUPensionSchemeType = new tblLUPensionSchemeTypeDataTable();
            base.Tables.Add(this.tabletblLUPensionSchemeType);
        }

        public partial class tblLUPensionSchemeTypeDataTable : global::System.Data.TypedTableBase<tblLUPensionSchemeTypeRow> {
            private global::System.Data.DataColumn columnlngPKLUPensionSchemeType;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrDescription;
            private global::System.Data.DataColumn columnblnMainPension;
            private global::System.Data.DataColumn columnblnAdditionalPension;
            private global::System.Data.DataColumn columnlngenm;

            public tblLUPensionSchemeTypeDataTable() {
                this.TableName = "tblLUPensionSchemeType";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUPensionSchemeTypeColumn { get { return this.columnlngPKLUPensionSchemeType; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }
            public global::System.Data.DataColumn blnMainPensionColumn { get { return this.columnblnMainPension; } }
            public global::System.Data.DataColumn blnAdditionalPensionColumn { get { return this.columnblnAdditionalPension; } }
            public global::System.Data.DataColumn lngenmColumn { get { return this.columnlngenm; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUPensionSchemeTypeRow this[int index] { get { return ((tblLUPensionSchemeTypeRow)(this.Rows[index])); } }

            public void AddtblLUPensionSchemeTypeRow(tblLUPensionSchemeTypeRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUPensionSchemeTypeDataTable cln = ((tblLUPensionSchemeTypeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUPensionSchemeTypeDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUPensionSchemeType = base.Columns["lngPKLUPensionSchemeType"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrDescription = base.Columns["strDescription"];
                this.columnblnMainPension = base.Columns["blnMainPension"];
                this.columnblnAdditionalPension = base.Columns["blnAdditionalPension"];
                this.columnlngenm = base.Columns["lngenm"];
            }

            private void InitClass() {
                this.columnlngPKLUPensionSchemeType = new global::System.Data.DataColumn("lngPKLUPensionSchemeType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUPensionSchemeType);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrDescription = new global::System.Data.DataColumn("strDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription);
                this.columnblnMainPension = new global::System.Data.DataColumn("blnMainPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnMainPension);
                this.columnblnAdditionalPension = new global::System.Data.DataColumn("blnAdditionalPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAdditionalPension);
                this.columnlngenm = new global::System.Data.DataColumn("lngenm", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenm);
            }

            public tblLUPensionSchemeTypeRow NewtblLUPensionSchemeTypeRow() { return ((tblLUPensionSchemeTypeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUPensionSchemeTypeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUPensionSchemeTypeRow); }
        }

        public partial class tblLUPensionSchemeTypeRow : global::System.Data.DataRow {
            private tblLUPensionSchemeTypeDataTable tabletblLUPensionSchemeType;

            internal tblLUPensionSchemeTypeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUPensionSchemeType = ((tblLUPensionSchemeTypeDataTable)(this.Table)); }

            public int lngPKLUPensionSchemeType {
                get {
                    try { return ((int)(this[this.tabletblLUPensionSchemeType.lngPKLUPensionSchemeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUPensionSchemeType' in table 'tblLUPensionSchemeType' is DBNull.", e); }
                }
                set { this[this.tabletblLUPensionSchemeType.lngPKLUPensionSchemeTypeColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUPensionSchemeType.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUPensionSchemeType' is DBNull.", e); }
                }
                set { this[this.tabletblLUPensionSchemeType.lngSortOrderColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblLUPensionSchemeType.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblLUPensionSchemeType' is DBNull.", e); }
                }
                set { this[this.tabletblLUPensionSchemeType.blnModifiableColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tabletblLUPensionSchemeType.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'tblLUPensionSchemeType' is DBNull.", e); }
                }
                set { this[this.tabletblLUPensionSchemeType.strDescriptionColumn] = value; }
            }

            public bool blnMainPension {
                get {
                    try { return ((bool)(this[this.tabletblLUPensionSchemeType.blnMainPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnMainPension' in table 'tblLUPensionSchemeType' is DBNull.", e); }
                }
                set { this[this.tabletblLUPensionSchemeType.blnMainPensionColumn] = value; }
            }

            public bool blnAdditionalPension {
                get {
                    try { return ((bool)(this[this.tabletblLUPensionSchemeType.blnAdditionalPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAdditionalPension' in table 'tblLUPensionSchemeType' is DBNull.", e); }
                }
                set { this[this.tabletblLUPensionSchemeType.blnAdditionalPensionColumn] = value; }
            }

            public int lngenm {
                get {
                    try { return ((int)(this[this.tabletblLUPensionSchemeType.lngenmColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenm' in table 'tblLUPensionSchemeType' is DBNull.", e); }
                }
                set { this[this.tabletblLUPensionSchemeType.lngenmColumn] = value; }
            }
        }
    }
}
