// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUActivityType : global::System.Data.DataSet {
        private tblLUActivityTypeDataTable tabletblLUActivityType;

        public dstLUActivityType() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUActivityTypeDataTable tblLUActivityType { get { return this.tabletblLUActivityType; } }

        public override global::System.Data.DataSet Clone() {
            dstLUActivityType cln = ((dstLUActivityType)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUActivityType = ((tblLUActivityTypeDataTable)(base.Tables["tblLUActivityType"]));
            if ((this.tabletblLUActivityType != null)) {
                this.tabletblLUActivityType.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUActivityType";
            this.tabletblLUActivityType = new tblLUActivityTypeDataTable();
            base.Tables.Add(this.tabletblLUActivityType);
        }

        public partial class tblLUActivityTypeDataTable : global::System.Data.TypedTableBase<tblLUActivityTypeRow> {
            private global::System.Data.DataColumn columnlngPKLUActivityType;
            private global::System.Data.DataColumn columnstrActivityTypeName;
            private global::System.Data.DataColumn columnstrDescription;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnblnCanBeGlobal;
            private global::System.Data.DataColumn columnlngPositionRelativeToPayslipDate;
            private global::System.Data.DataColumn columnlngenmRescheduleAction;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnlngenmDefaultAction;

            public tblLUActivityTypeDataTable() {
                this.TableName = "tblLUActivityType";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUActivityTypeColumn { get { return this.columnlngPKLUActivityType; } }
            public global::System.Data.DataColumn strActivityTypeNameColumn { get { return this.columnstrActivityTypeName; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn blnCanBeGlobalColumn { get { return this.columnblnCanBeGlobal; } }
            public global::System.Data.DataColumn lngPositionRelativeToPayslipDateColumn { get { return this.columnlngPositionRelativeToPayslipDate; } }
            public global::System.Data.DataColumn lngenmRescheduleActionColumn { get { return this.columnlngenmRescheduleAction; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn lngenmDefaultActionColumn { get { return this.columnlngenmDefaultAction; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUActivityTypeRow this[int index] { get { return ((tblLUActivityTypeRow)(this.Rows[index])); } }

            public void AddtblLUActivityTypeRow(tblLUActivityTypeRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUActivityTypeDataTable cln = ((tblLUActivityTypeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUActivityTypeDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUActivityType = base.Columns["lngPKLUActivityType"];
                this.columnstrActivityTypeName = base.Columns["strActivityTypeName"];
                this.columnstrDescription = base.Columns["strDescription"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnblnCanBeGlobal = base.Columns["blnCanBeGlobal"];
                this.columnlngPositionRelativeToPayslipDate = base.Columns["lngPositionRelativeToPayslipDate"];
                this.columnlngenmRescheduleAction = base.Columns["lngenmRescheduleAction"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnlngenmDefaultAction = base.Columns["lngenmDefaultAction"];
            }

            private void InitClass() {
                this.columnlngPKLUActivityType = new global::System.Data.DataColumn("lngPKLUActivityType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUActivityType);
                this.columnstrActivityTypeName = new global::System.Data.DataColumn("strActivityTypeName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrActivityTypeName);
                this.columnstrDescription = new global::System.Data.DataColumn("strDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnblnCanBeGlobal = new global::System.Data.DataColumn("blnCanBeGlobal", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCanBeGlobal);
                this.columnlngPositionRelativeToPayslipDate = new global::System.Data.DataColumn("lngPositionRelativeToPayslipDate", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPositionRelativeToPayslipDate);
                this.columnlngenmRescheduleAction = new global::System.Data.DataColumn("lngenmRescheduleAction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRescheduleAction);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnlngenmDefaultAction = new global::System.Data.DataColumn("lngenmDefaultAction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmDefaultAction);
            }

            public tblLUActivityTypeRow NewtblLUActivityTypeRow() { return ((tblLUActivityTypeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUActivityTypeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUActivityTypeRow); }
        }

        public partial class tblLUActivityTypeRow : global::System.Data.DataRow {
            private tblLUActivityTypeDataTable tabletblLUActivityType;

            internal tblLUActivityTypeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUActivityType = ((tblLUActivityTypeDataTable)(this.Table)); }

            public int lngPKLUActivityType {
                get {
                    try { return ((int)(this[this.tabletblLUActivityType.lngPKLUActivityTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUActivityType' in table 'tblLUActivityType' is DBNull.", e); }
                }
                set { this[this.tabletblLUActivityType.lngPKLUActivityTypeColumn] = value; }
            }

            public string strActivityTypeName {
                get {
                    try { return ((string)(this[this.tabletblLUActivityType.strActivityTypeNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strActivityTypeName' in table 'tblLUActivityType' is DBNull.", e); }
                }
                set { this[this.tabletblLUActivityType.strActivityTypeNameColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tabletblLUActivityType.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'tblLUActivityType' is DBNull.", e); }
                }
                set { this[this.tabletblLUActivityType.strDescriptionColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblLUActivityType.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblLUActivityType' is DBNull.", e); }
                }
                set { this[this.tabletblLUActivityType.blnModifiableColumn] = value; }
            }

            public bool blnCanBeGlobal {
                get {
                    try { return ((bool)(this[this.tabletblLUActivityType.blnCanBeGlobalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCanBeGlobal' in table 'tblLUActivityType' is DBNull.", e); }
                }
                set { this[this.tabletblLUActivityType.blnCanBeGlobalColumn] = value; }
            }

            public int lngPositionRelativeToPayslipDate {
                get {
                    try { return ((int)(this[this.tabletblLUActivityType.lngPositionRelativeToPayslipDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPositionRelativeToPayslipDate' in table 'tblLUActivityType' is DBNull.", e); }
                }
                set { this[this.tabletblLUActivityType.lngPositionRelativeToPayslipDateColumn] = value; }
            }

            public int lngenmRescheduleAction {
                get {
                    try { return ((int)(this[this.tabletblLUActivityType.lngenmRescheduleActionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRescheduleAction' in table 'tblLUActivityType' is DBNull.", e); }
                }
                set { this[this.tabletblLUActivityType.lngenmRescheduleActionColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUActivityType.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUActivityType' is DBNull.", e); }
                }
                set { this[this.tabletblLUActivityType.lngSortOrderColumn] = value; }
            }

            public int lngenmDefaultAction {
                get {
                    try { return ((int)(this[this.tabletblLUActivityType.lngenmDefaultActionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmDefaultAction' in table 'tblLUActivityType' is DBNull.", e); }
                }
                set { this[this.tabletblLUActivityType.lngenmDefaultActionColumn] = value; }
            }
        }
    }
}
