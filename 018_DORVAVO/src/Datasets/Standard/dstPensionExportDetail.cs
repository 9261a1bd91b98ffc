// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPensionExportDetail : global::System.Data.DataSet {
        private tblPensionExportDetailDataTable tabletblPensionExportDetail;

        public dstPensionExportDetail() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPensionExportDetailDataTable tblPensionExportDetail { get { return this.tabletblPensionExportDetail; } }

        public override global::System.Data.DataSet Clone() {
            dstPensionExportDetail cln = ((dstPensionExportDetail)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPensionExportDetail = ((tblPensionExportDetailDataTable)(base.Tables["tblPensionExportDetail"]));
            if ((this.tabletblPensionExportDetail != null)) {
                this.tabletblPensionExportDetail.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPensionExportDetail";
            this.tabletblPensionExportDetail = new tblPensionExportDetailDataTable();
            base.Tables.Add(this.tabletblPensionExportDetail);
        }

        public partial class tblPensionExportDetailDataTable : global::System.Data.TypedTableBase<tblPensionExportDetailRow> {
            private global::System.Data.DataColumn columnlngPKPensionExportDetail;
            private global::System.Data.DataColumn columnlngFKPensionExport;
            private global::System.Data.DataColumn columnlngFKPensionExportField;
            private global::System.Data.DataColumn columnstrColumnName;
            private global::System.Data.DataColumn columnstrDefaultValue;
            private global::System.Data.DataColumn columnlngRowOrder;
            private global::System.Data.DataColumn columnlngRowTypeEnum;
            private global::System.Data.DataColumn columnlngFKPensionExportGroup;
            private global::System.Data.DataColumn columnstrFormat;

            public tblPensionExportDetailDataTable() {
                this.TableName = "tblPensionExportDetail";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPensionExportDetailColumn { get { return this.columnlngPKPensionExportDetail; } }
            public global::System.Data.DataColumn lngFKPensionExportColumn { get { return this.columnlngFKPensionExport; } }
            public global::System.Data.DataColumn lngFKPensionExportFieldColumn { get { return this.columnlngFKPensionExportField; } }
            public global::System.Data.DataColumn strColumnNameColumn { get { return this.columnstrColumnName; } }
            public global::System.Data.DataColumn strDefaultValueColumn { get { return this.columnstrDefaultValue; } }
            public global::System.Data.DataColumn lngRowOrderColumn { get { return this.columnlngRowOrder; } }
            public global::System.Data.DataColumn lngRowTypeEnumColumn { get { return this.columnlngRowTypeEnum; } }
            public global::System.Data.DataColumn lngFKPensionExportGroupColumn { get { return this.columnlngFKPensionExportGroup; } }
            public global::System.Data.DataColumn strFormatColumn { get { return this.columnstrFormat; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPensionExportDetailRow this[int index] { get { return ((tblPensionExportDetailRow)(this.Rows[index])); } }

            public void AddtblPensionExportDetailRow(tblPensionExportDetailRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPensionExportDetailDataTable cln = ((tblPensionExportDetailDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPensionExportDetailDataTable(); }

            internal void InitVars() {
                this.columnlngPKPensionExportDetail = base.Columns["lngPKPensionExportDetail"];
                this.columnlngFKPensionExport = base.Columns["lngFKPensionExport"];
                this.columnlngFKPensionExportField = base.Columns["lngFKPensionExportField"];
                this.columnstrColumnName = base.Columns["strColumnName"];
                this.columnstrDefaultValue = base.Columns["strDefaultValue"];
                this.columnlngRowOrder = base.Columns["lngRowOrder"];
                this.columnlngRowTypeEnum = base.Columns["lngRowTypeEnum"];
                this.columnlngFKPensionExportGroup = base.Columns["lngFKPensionExportGroup"];
                this.columnstrFormat = base.Columns["strFormat"];
            }

            private void InitClass() {
                this.columnlngPKPensionExportDetail = new global::System.Data.DataColumn("lngPKPensionExportDetail", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionExportDetail);
                this.columnlngFKPensionExport = new global::System.Data.DataColumn("lngFKPensionExport", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPensionExport);
                this.columnlngFKPensionExportField = new global::System.Data.DataColumn("lngFKPensionExportField", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPensionExportField);
                this.columnstrColumnName = new global::System.Data.DataColumn("strColumnName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrColumnName);
                this.columnstrDefaultValue = new global::System.Data.DataColumn("strDefaultValue", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDefaultValue);
                this.columnlngRowOrder = new global::System.Data.DataColumn("lngRowOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngRowOrder);
                this.columnlngRowTypeEnum = new global::System.Data.DataColumn("lngRowTypeEnum", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngRowTypeEnum);
                this.columnlngFKPensionExportGroup = new global::System.Data.DataColumn("lngFKPensionExportGroup", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPensionExportGroup);
                this.columnstrFormat = new global::System.Data.DataColumn("strFormat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFormat);
            }

            public tblPensionExportDetailRow NewtblPensionExportDetailRow() { return ((tblPensionExportDetailRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPensionExportDetailRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPensionExportDetailRow); }
        }

        public partial class tblPensionExportDetailRow : global::System.Data.DataRow {
            private tblPensionExportDetailDataTable tabletblPensionExportDetail;

            internal tblPensionExportDetailRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPensionExportDetail = ((tblPensionExportDetailDataTable)(this.Table)); }

            public int lngPKPensionExportDetail {
                get {
                    try { return ((int)(this[this.tabletblPensionExportDetail.lngPKPensionExportDetailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionExportDetail' in table 'tblPensionExportDetail' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportDetail.lngPKPensionExportDetailColumn] = value; }
            }

            public int lngFKPensionExport {
                get {
                    try { return ((int)(this[this.tabletblPensionExportDetail.lngFKPensionExportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionExport' in table 'tblPensionExportDetail' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportDetail.lngFKPensionExportColumn] = value; }
            }

            public int lngFKPensionExportField {
                get {
                    try { return ((int)(this[this.tabletblPensionExportDetail.lngFKPensionExportFieldColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionExportField' in table 'tblPensionExportDetail' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportDetail.lngFKPensionExportFieldColumn] = value; }
            }

            public string strColumnName {
                get {
                    try { return ((string)(this[this.tabletblPensionExportDetail.strColumnNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strColumnName' in table 'tblPensionExportDetail' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportDetail.strColumnNameColumn] = value; }
            }

            public string strDefaultValue {
                get {
                    try { return ((string)(this[this.tabletblPensionExportDetail.strDefaultValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDefaultValue' in table 'tblPensionExportDetail' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportDetail.strDefaultValueColumn] = value; }
            }

            public int lngRowOrder {
                get {
                    try { return ((int)(this[this.tabletblPensionExportDetail.lngRowOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngRowOrder' in table 'tblPensionExportDetail' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportDetail.lngRowOrderColumn] = value; }
            }

            public int lngRowTypeEnum {
                get {
                    try { return ((int)(this[this.tabletblPensionExportDetail.lngRowTypeEnumColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngRowTypeEnum' in table 'tblPensionExportDetail' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportDetail.lngRowTypeEnumColumn] = value; }
            }

            public int lngFKPensionExportGroup {
                get {
                    try { return ((int)(this[this.tabletblPensionExportDetail.lngFKPensionExportGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionExportGroup' in table 'tblPensionExportDetail' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportDetail.lngFKPensionExportGroupColumn] = value; }
            }

            public string strFormat {
                get {
                    try { return ((string)(this[this.tabletblPensionExportDetail.strFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFormat' in table 'tblPensionExportDetail' is DBNull.", e); }
                }
                set { this[this.tabletblPensionExportDetail.strFormatColumn] = value; }
            }
        }
    }
}
