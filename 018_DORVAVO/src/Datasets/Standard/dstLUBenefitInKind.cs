// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUBenefitInKind : global::System.Data.DataSet {
        private tblLUBenefitInKindDataTable tabletblLUBenefitInKind;

        public dstLUBenefitInKind() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUBenefitInKindDataTable tblLUBenefitInKind { get { return this.tabletblLUBenefitInKind; } }

        public override global::System.Data.DataSet Clone() {
            dstLUBenefitInKind cln = ((dstLUBenefitInKind)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUBenefitInKind = ((tblLUBenefitInKindDataTable)(base.Tables["tblLUBenefitInKind"]));
            if ((this.tabletblLUBenefitInKind != null)) {
                this.tabletblLUBenefitInKind.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUBenefitInKind";
            this.tabletblLUBenefitInKind = new tblLUBenefitInKindDataTable();
            base.Tables.Add(this.tabletblLUBenefitInKind);
        }

        public partial class tblLUBenefitInKindDataTable : global::System.Data.TypedTableBase<tblLUBenefitInKindRow> {
            private global::System.Data.DataColumn columnlngPKLUBenefitInKind;
            private global::System.Data.DataColumn columnlngenmBenefitInKindType;
            private global::System.Data.DataColumn columnstrBenefitInKindTypeDescription;
            private global::System.Data.DataColumn columnstrValue1Description;
            private global::System.Data.DataColumn columnstrValue2Description;

            public tblLUBenefitInKindDataTable() {
                this.TableName = "tblLUBenefitInKind";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUBenefitInKindColumn { get { return this.columnlngPKLUBenefitInKind; } }
            public global::System.Data.DataColumn lngenmBenefitInKindTypeColumn { get { return this.columnlngenmBenefitInKindType; } }
            public global::System.Data.DataColumn strBenefitInKindTypeDescriptionColumn { get { return this.columnstrBenefitInKindTypeDescription; } }
            public global::System.Data.DataColumn strValue1DescriptionColumn { get { return this.columnstrValue1Description; } }
            public global::System.Data.DataColumn strValue2DescriptionColumn { get { return this.columnstrValue2Description; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUBenefitInKindRow this[int index] { get { return ((tblLUBenefitInKindRow)(this.Rows[index])); } }

            public void AddtblLUBenefitInKindRow(tblLUBenefitInKindRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUBenefitInKindDataTable cln = ((tblLUBenefitInKindDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUBenefitInKindDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUBenefitInKind = base.Columns["lngPKLUBenefitInKind"];
                this.columnlngenmBenefitInKindType = base.Columns["lngenmBenefitInKindType"];
                this.columnstrBenefitInKindTypeDescription = base.Columns["strBenefitInKindTypeDescription"];
                this.columnstrValue1Description = base.Columns["strValue1Description"];
                this.columnstrValue2Description = base.Columns["strValue2Description"];
            }

            private void InitClass() {
                this.columnlngPKLUBenefitInKind = new global::System.Data.DataColumn("lngPKLUBenefitInKind", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUBenefitInKind);
                this.columnlngenmBenefitInKindType = new global::System.Data.DataColumn("lngenmBenefitInKindType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmBenefitInKindType);
                this.columnstrBenefitInKindTypeDescription = new global::System.Data.DataColumn("strBenefitInKindTypeDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBenefitInKindTypeDescription);
                this.columnstrValue1Description = new global::System.Data.DataColumn("strValue1Description", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrValue1Description);
                this.columnstrValue2Description = new global::System.Data.DataColumn("strValue2Description", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrValue2Description);
            }

            public tblLUBenefitInKindRow NewtblLUBenefitInKindRow() { return ((tblLUBenefitInKindRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUBenefitInKindRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUBenefitInKindRow); }
        }

        public partial class tblLUBenefitInKindRow : global::System.Data.DataRow {
            private tblLUBenefitInKindDataTable tabletblLUBenefitInKind;

            internal tblLUBenefitInKindRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUBenefitInKind = ((tblLUBenefitInKindDataTable)(this.Table)); }

            public int lngPKLUBenefitInKind {
                get {
                    try { return ((int)(this[this.tabletblLUBenefitInKind.lngPKLUBenefitInKindColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUBenefitInKind' in table 'tblLUBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblLUBenefitInKind.lngPKLUBenefitInKindColumn] = value; }
            }

            public int lngenmBenefitInKindType {
                get {
                    try { return ((int)(this[this.tabletblLUBenefitInKind.lngenmBenefitInKindTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmBenefitInKindType' in table 'tblLUBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblLUBenefitInKind.lngenmBenefitInKindTypeColumn] = value; }
            }

            public string strBenefitInKindTypeDescription {
                get {
                    try { return ((string)(this[this.tabletblLUBenefitInKind.strBenefitInKindTypeDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBenefitInKindTypeDescription' in table 'tblLUBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblLUBenefitInKind.strBenefitInKindTypeDescriptionColumn] = value; }
            }

            public string strValue1Description {
                get {
                    try { return ((string)(this[this.tabletblLUBenefitInKind.strValue1DescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strValue1Description' in table 'tblLUBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblLUBenefitInKind.strValue1DescriptionColumn] = value; }
            }

            public string strValue2Description {
                get {
                    try { return ((string)(this[this.tabletblLUBenefitInKind.strValue2DescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strValue2Description' in table 'tblLUBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblLUBenefitInKind.strValue2DescriptionColumn] = value; }
            }
        }
    }
}
