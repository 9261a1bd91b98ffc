// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeBenefitInKind : global::System.Data.DataSet {
        private tblEmployeeBenefitInKindDataTable tabletblEmployeeBenefitInKind;

        public dstEmployeeBenefitInKind() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeBenefitInKindDataTable tblEmployeeBenefitInKind { get { return this.tabletblEmployeeBenefitInKind; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeBenefitInKind cln = ((dstEmployeeBenefitInKind)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeBenefitInKind = ((tblEmployeeBenefitInKindDataTable)(base.Tables["tblEmployeeBenefitInKind"]));
            if ((this.tabletblEmployeeBenefitInKind != null)) {
                this.tabletblEmployeeBenefitInKind.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeBenefitInKind";
            this.tabletblEmployeeBenefitInKind = new tblEmployeeBenefitInKindDataTable();
            base.Tables.Add(this.tabletblEmployeeBenefitInKind);
        }

        public partial class tblEmployeeBenefitInKindDataTable : global::System.Data.TypedTableBase<tblEmployeeBenefitInKindRow> {
            private global::System.Data.DataColumn columnlngPKEmployeeBenefitInKind;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngenmBenefitInKindType;
            private global::System.Data.DataColumn columndblValue1;
            private global::System.Data.DataColumn columndblValue2;
            private global::System.Data.DataColumn columnstrBenefitInKindDescription;
            private global::System.Data.DataColumn columndtmCreated;
            private global::System.Data.DataColumn columndtmUpdated;
            private global::System.Data.DataColumn columndblAnnualTaxableBenefit;
            private global::System.Data.DataColumn columnblnStopPayrollingBenefit;

            public tblEmployeeBenefitInKindDataTable() {
                this.TableName = "tblEmployeeBenefitInKind";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeBenefitInKindColumn { get { return this.columnlngPKEmployeeBenefitInKind; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngenmBenefitInKindTypeColumn { get { return this.columnlngenmBenefitInKindType; } }
            public global::System.Data.DataColumn dblValue1Column { get { return this.columndblValue1; } }
            public global::System.Data.DataColumn dblValue2Column { get { return this.columndblValue2; } }
            public global::System.Data.DataColumn strBenefitInKindDescriptionColumn { get { return this.columnstrBenefitInKindDescription; } }
            public global::System.Data.DataColumn dtmCreatedColumn { get { return this.columndtmCreated; } }
            public global::System.Data.DataColumn dtmUpdatedColumn { get { return this.columndtmUpdated; } }
            public global::System.Data.DataColumn dblAnnualTaxableBenefitColumn { get { return this.columndblAnnualTaxableBenefit; } }
            public global::System.Data.DataColumn blnStopPayrollingBenefitColumn { get { return this.columnblnStopPayrollingBenefit; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeBenefitInKindRow this[int index] { get { return ((tblEmployeeBenefitInKindRow)(this.Rows[index])); } }

            public void AddtblEmployeeBenefitInKindRow(tblEmployeeBenefitInKindRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeBenefitInKindDataTable cln = ((tblEmployeeBenefitInKindDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeBenefitInKindDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeBenefitInKind = base.Columns["lngPKEmployeeBenefitInKind"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngenmBenefitInKindType = base.Columns["lngenmBenefitInKindType"];
                this.columndblValue1 = base.Columns["dblValue1"];
                this.columndblValue2 = base.Columns["dblValue2"];
                this.columnstrBenefitInKindDescription = base.Columns["strBenefitInKindDescription"];
                this.columndtmCreated = base.Columns["dtmCreated"];
                this.columndtmUpdated = base.Columns["dtmUpdated"];
                this.columndblAnnualTaxableBenefit = base.Columns["dblAnnualTaxableBenefit"];
                this.columnblnStopPayrollingBenefit = base.Columns["blnStopPayrollingBenefit"];
            }

            private void InitClass() {
                this.columnlngPKEmployeeBenefitInKind = new global::System.Data.DataColumn("lngPKEmployeeBenefitInKind", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeBenefitInKind);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngenmBenefitInKindType = new global::System.Data.DataColumn("lngenmBenefitInKindType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmBenefitInKindType);
                this.columndblValue1 = new global::System.Data.DataColumn("dblValue1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblValue1);
                this.columndblValue2 = new global::System.Data.DataColumn("dblValue2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblValue2);
                this.columnstrBenefitInKindDescription = new global::System.Data.DataColumn("strBenefitInKindDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBenefitInKindDescription);
                this.columndtmCreated = new global::System.Data.DataColumn("dtmCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreated);
                this.columndtmUpdated = new global::System.Data.DataColumn("dtmUpdated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmUpdated);
                this.columndblAnnualTaxableBenefit = new global::System.Data.DataColumn("dblAnnualTaxableBenefit", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAnnualTaxableBenefit);
                this.columnblnStopPayrollingBenefit = new global::System.Data.DataColumn("blnStopPayrollingBenefit", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnStopPayrollingBenefit);
            }

            public tblEmployeeBenefitInKindRow NewtblEmployeeBenefitInKindRow() { return ((tblEmployeeBenefitInKindRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeBenefitInKindRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeBenefitInKindRow); }
        }

        public partial class tblEmployeeBenefitInKindRow : global::System.Data.DataRow {
            private tblEmployeeBenefitInKindDataTable tabletblEmployeeBenefitInKind;

            internal tblEmployeeBenefitInKindRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeBenefitInKind = ((tblEmployeeBenefitInKindDataTable)(this.Table)); }

            public int lngPKEmployeeBenefitInKind {
                get {
                    try { return ((int)(this[this.tabletblEmployeeBenefitInKind.lngPKEmployeeBenefitInKindColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeBenefitInKind' in table 'tblEmployeeBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBenefitInKind.lngPKEmployeeBenefitInKindColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeBenefitInKind.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBenefitInKind.lngFKEmployeeColumn] = value; }
            }

            public int lngenmBenefitInKindType {
                get {
                    try { return ((int)(this[this.tabletblEmployeeBenefitInKind.lngenmBenefitInKindTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmBenefitInKindType' in table 'tblEmployeeBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBenefitInKind.lngenmBenefitInKindTypeColumn] = value; }
            }

            public double dblValue1 {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBenefitInKind.dblValue1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblValue1' in table 'tblEmployeeBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBenefitInKind.dblValue1Column] = value; }
            }

            public double dblValue2 {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBenefitInKind.dblValue2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblValue2' in table 'tblEmployeeBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBenefitInKind.dblValue2Column] = value; }
            }

            public string strBenefitInKindDescription {
                get {
                    try { return ((string)(this[this.tabletblEmployeeBenefitInKind.strBenefitInKindDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBenefitInKindDescription' in table 'tblEmployeeBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBenefitInKind.strBenefitInKindDescriptionColumn] = value; }
            }

            public global::System.DateTime dtmCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeBenefitInKind.dtmCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreated' in table 'tblEmployeeBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBenefitInKind.dtmCreatedColumn] = value; }
            }

            public global::System.DateTime dtmUpdated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeBenefitInKind.dtmUpdatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmUpdated' in table 'tblEmployeeBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBenefitInKind.dtmUpdatedColumn] = value; }
            }

            public double dblAnnualTaxableBenefit {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBenefitInKind.dblAnnualTaxableBenefitColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAnnualTaxableBenefit' in table 'tblEmployeeBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBenefitInKind.dblAnnualTaxableBenefitColumn] = value; }
            }

            public bool blnStopPayrollingBenefit {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeBenefitInKind.blnStopPayrollingBenefitColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnStopPayrollingBenefit' in table 'tblEmployeeBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBenefitInKind.blnStopPayrollingBenefitColumn] = value; }
            }
        }
    }
}
