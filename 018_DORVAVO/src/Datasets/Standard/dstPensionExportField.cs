// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPensionExportField : global::System.Data.DataSet {
        private tblPensionExportFieldDataTable tabletblPensionExportField;

        public dstPensionExportField() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPensionExportFieldDataTable tblPensionExportField { get { return this.tabletblPensionExportField; } }

        public override global::System.Data.DataSet Clone() {
            dstPensionExportField cln = ((dstPensionExportField)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPensionExportField = ((tblPensionExportFieldDataTable)(base.Tables["tblPensionExportField"]));
            if ((this.tabletblPensionExportField != null)) {
                this.tabletblPensionExportField.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPensionExportField";
            this.tabletblPensionExportField = new tblPensionExportFieldDataTable();
            base.Tables.Add(this.tabletblPensionExportField);
        }

        public partial class tblPensionExportFieldDataTable : global::System.Data.TypedTableBase<tblPensionExportFieldRow> {
            private global::System.Data.DataColumn columnlngPKPensionExportField;
            private global::System.Data.DataColumn columnstrFieldDescription;
            private global::System.Data.DataColumn columnstrFieldName;
            private global::System.Data.DataColumn columnstrTable;
            private global::System.Data.DataColumn columnlngFieldOrder;
            private global::System.Data.DataColumn columnlngSection;
            private global::System.Data.DataColumn columnlngCategory;
            private global::System.Data.DataColumn columnlngGroup;
            private global::System.Data.DataColumn columnstrFormat;
            private global::System.Data.DataColumn columnstrFieldLongDescription;

            public tblPensionExportFieldDataTable() {
                this.TableName = "tblPensionExportField";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPensionExportFieldColumn { get { return this.columnlngPKPensionExportField; } }
            public global::System.Data.DataColumn strFieldDescriptionColumn { get { return this.columnstrFieldDescription; } }
            public global::System.Data.DataColumn strFieldNameColumn { get { return this.columnstrFieldName; } }
            public global::System.Data.DataColumn strTableColumn { get { return this.columnstrTable; } }
            public global::System.Data.DataColumn lngFieldOrderColumn { get { return this.columnlngFieldOrder; } }
            public global::System.Data.DataColumn lngSectionColumn { get { return this.columnlngSection; } }
            public global::System.Data.DataColumn lngCategoryColumn { get { return this.columnlngCategory; } }
            public global::System.Data.DataColumn lngGroupColumn { get { return this.columnlngGroup; } }
            public global::System.Data.DataColumn strFormatColumn { get { return this.columnstrFormat; } }
            public global::System.Data.DataColumn strFieldLongDescriptionColumn { get { return this.columnstrFieldLongDescription; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPensionExportFieldRow this[int index] { get { return ((tblPensionExportFieldRow)(this.Rows[index])); } }

            public void AddtblPensionExportFieldRow(tblPensionExportFieldRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPensionExportFieldDataTable cln = ((tblPensionExportFieldDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPensionExportFieldDataTable(); }

            internal void InitVars() {
                this.columnlngPKPensionExportField = base.Columns["lngPKPensionExportField"];
                this.columnstrFieldDescription = base.Columns["strFieldDescription"];
                this.columnstrFieldName = base.Columns["strFieldName"];
                this.columnstrTable = base.Columns["strTable"];
                this.columnlngFieldOrder = base.Columns["lngFieldOrder"];
                this.columnlngSection = base.Columns["lngSection"];
                this.columnlngCategory = base.Columns["lngCategory"];
                this.columnlngGroup = base.Columns["lngGroup"];
                this.columnstrFormat = base.Columns["strFormat"];
                this.columnstrFieldLongDescription = base.Columns["strFieldLongDescription"];
            }

            private void InitClass() {
                this.columnlngPKPensionExportField = new global::System.Data.DataColumn("lngPKPensionExportField", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionExportField);
                this.columnstrFieldDescription = new global::System.Data.DataColumn("strFieldDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFieldDescription);
                this.columnstrFieldName = new global::System.Data.DataColumn("strFieldName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFieldName);
                this.columnstrTable = new global::System.Data.DataColumn("strTable", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTable);
                this.columnlngFieldOrder = new global::System.Data.DataColumn("lngFieldOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFieldOrder);
                this.columnlngSection = new global::System.Data.DataColumn("lngSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSection);
                this.columnlngCategory = new global::System.Data.DataColumn("lngCategory", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCategory);
                this.columnlngGroup = new global::System.Data.DataColumn("lngGroup", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGroup);
                this.columnstrFormat = new global::System.Data.DataColumn("strFormat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFormat);
                this.columnstrFieldLongDescription = new global::System.Data.DataColumn("strFieldLongDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFieldLongDescription);
            }

            public tblPensionExportFieldRow NewtblPensionExportFieldRow() { return ((tblPensionExportFieldRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPensionExportFieldRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPensionExportFieldRow); }
        }

        public partial class tblPensionExportFieldRow : global::System.Data.DataRow {
            private tblPensionExportFieldDataTable tabletblPensionExportField;

            internal tblPensionExportFieldRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPensionExportField = ((tblPensionExportFieldDataTable)(this.Table)); }

            public int lngPKPensionExportField {
                get {
                    try { return ((int)(this[this.tabletblPensionExportField.lngPKPensionExportFieldColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionExportField' in table 'tblPensionExportField' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportField.lngPKPensionExportFieldColumn] = value; }
            }

            public string strFieldDescription {
                get {
                    try { return ((string)(this[this.tabletblPensionExportField.strFieldDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFieldDescription' in table 'tblPensionExportField' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportField.strFieldDescriptionColumn] = value; }
            }

            public string strFieldName {
                get {
                    try { return ((string)(this[this.tabletblPensionExportField.strFieldNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFieldName' in table 'tblPensionExportField' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportField.strFieldNameColumn] = value; }
            }

            public string strTable {
                get {
                    try { return ((string)(this[this.tabletblPensionExportField.strTableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTable' in table 'tblPensionExportField' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportField.strTableColumn] = value; }
            }

            public int lngFieldOrder {
                get {
                    try { return ((int)(this[this.tabletblPensionExportField.lngFieldOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFieldOrder' in table 'tblPensionExportField' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportField.lngFieldOrderColumn] = value; }
            }

            public int lngSection {
                get {
                    try { return ((int)(this[this.tabletblPensionExportField.lngSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSection' in table 'tblPensionExportField' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportField.lngSectionColumn] = value; }
            }

            public int lngCategory {
                get {
                    try { return ((int)(this[this.tabletblPensionExportField.lngCategoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCategory' in table 'tblPensionExportField' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportField.lngCategoryColumn] = value; }
            }

            public int lngGroup {
                get {
                    try { return ((int)(this[this.tabletblPensionExportField.lngGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGroup' in table 'tblPensionExportField' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportField.lngGroupColumn] = value; }
            }

            public string strFormat {
                get {
                    try { return ((string)(this[this.tabletblPensionExportField.strFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFormat' in table 'tblPensionExportField' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportField.strFormatColumn] = value; }
            }

            public string strFieldLongDescription {
                get {
                    try { return ((string)(this[this.tabletblPensionExportField.strFieldLongDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFieldLongDescription' in table 'tblPensionExportField' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportField.strFieldLongDescriptionColumn] = value; }
            }
        }
    }
}
