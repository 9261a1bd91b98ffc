// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPayBenefitInKind : global::System.Data.DataSet {
        private tblPayBenefitInKindDataTable tabletblPayBenefitInKind;

        public dstPayBenefitInKind() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayBenefitInKindDataTable tblPayBenefitInKind { get { return this.tabletblPayBenefitInKind; } }

        public override global::System.Data.DataSet Clone() {
            dstPayBenefitInKind cln = ((dstPayBenefitInKind)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPayBenefitInKind = ((tblPayBenefitInKindDataTable)(base.Tables["tblPayBenefitInKind"]));
            if ((this.tabletblPayBenefitInKind != null)) {
                this.tabletblPayBenefitInKind.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPayBenefitInKind";
            this.tabletblPayBenefitInKind = new tblPayBenefitInKindDataTable();
            base.Tables.Add(this.tabletblPayBenefitInKind);
        }

        public partial class tblPayBenefitInKindDataTable : global::System.Data.TypedTableBase<tblPayBenefitInKindRow> {
            private global::System.Data.DataColumn columnlngPKPayBenefitInKind;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngenmBenefitInKindType;
            private global::System.Data.DataColumn columndblValue1;
            private global::System.Data.DataColumn columndblValue2;
            private global::System.Data.DataColumn columndblAmountMadeGood;
            private global::System.Data.DataColumn columndblCashEquivalent;
            private global::System.Data.DataColumn columndtmCreated;
            private global::System.Data.DataColumn columndtmModified;
            private global::System.Data.DataColumn columndblBFAmountMadeGood;
            private global::System.Data.DataColumn columndblBFCashEquivalent;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columndblTaxableBenefit;
            private global::System.Data.DataColumn columndblBFTaxableBenefit;
            private global::System.Data.DataColumn columndblCurrentAnnualTaxableBenefit;
            private global::System.Data.DataColumn columnlngFKEmployeeBenefitInKind;

            public tblPayBenefitInKindDataTable() {
                this.TableName = "tblPayBenefitInKind";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayBenefitInKindColumn { get { return this.columnlngPKPayBenefitInKind; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngenmBenefitInKindTypeColumn { get { return this.columnlngenmBenefitInKindType; } }
            public global::System.Data.DataColumn dblValue1Column { get { return this.columndblValue1; } }
            public global::System.Data.DataColumn dblValue2Column { get { return this.columndblValue2; } }
            public global::System.Data.DataColumn dblAmountMadeGoodColumn { get { return this.columndblAmountMadeGood; } }
            public global::System.Data.DataColumn dblCashEquivalentColumn { get { return this.columndblCashEquivalent; } }
            public global::System.Data.DataColumn dtmCreatedColumn { get { return this.columndtmCreated; } }
            public global::System.Data.DataColumn dtmModifiedColumn { get { return this.columndtmModified; } }
            public global::System.Data.DataColumn dblBFAmountMadeGoodColumn { get { return this.columndblBFAmountMadeGood; } }
            public global::System.Data.DataColumn dblBFCashEquivalentColumn { get { return this.columndblBFCashEquivalent; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn dblTaxableBenefitColumn { get { return this.columndblTaxableBenefit; } }
            public global::System.Data.DataColumn dblBFTaxableBenefitColumn { get { return this.columndblBFTaxableBenefit; } }
            public global::System.Data.DataColumn dblCurrentAnnualTaxableBenefitColumn { get { return this.columndblCurrentAnnualTaxableBenefit; } }
            public global::System.Data.DataColumn lngFKEmployeeBenefitInKindColumn { get { return this.columnlngFKEmployeeBenefitInKind; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayBenefitInKindRow this[int index] { get { return ((tblPayBenefitInKindRow)(this.Rows[index])); } }

            public void AddtblPayBenefitInKindRow(tblPayBenefitInKindRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayBenefitInKindDataTable cln = ((tblPayBenefitInKindDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayBenefitInKindDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayBenefitInKind = base.Columns["lngPKPayBenefitInKind"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngenmBenefitInKindType = base.Columns["lngenmBenefitInKindType"];
                this.columndblValue1 = base.Columns["dblValue1"];
                this.columndblValue2 = base.Columns["dblValue2"];
                this.columndblAmountMadeGood = base.Columns["dblAmountMadeGood"];
                this.columndblCashEquivalent = base.Columns["dblCashEquivalent"];
                this.columndtmCreated = base.Columns["dtmCreated"];
                this.columndtmModified = base.Columns["dtmModified"];
                this.columndblBFAmountMadeGood = base.Columns["dblBFAmountMadeGood"];
                this.columndblBFCashEquivalent = base.Columns["dblBFCashEquivalent"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columndblTaxableBenefit = base.Columns["dblTaxableBenefit"];
                this.columndblBFTaxableBenefit = base.Columns["dblBFTaxableBenefit"];
                this.columndblCurrentAnnualTaxableBenefit = base.Columns["dblCurrentAnnualTaxableBenefit"];
                this.columnlngFKEmployeeBenefitInKind = base.Columns["lngFKEmployeeBenefitInKind"];
            }

            private void InitClass() {
                this.columnlngPKPayBenefitInKind = new global::System.Data.DataColumn("lngPKPayBenefitInKind", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayBenefitInKind);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngenmBenefitInKindType = new global::System.Data.DataColumn("lngenmBenefitInKindType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmBenefitInKindType);
                this.columndblValue1 = new global::System.Data.DataColumn("dblValue1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblValue1);
                this.columndblValue2 = new global::System.Data.DataColumn("dblValue2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblValue2);
                this.columndblAmountMadeGood = new global::System.Data.DataColumn("dblAmountMadeGood", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmountMadeGood);
                this.columndblCashEquivalent = new global::System.Data.DataColumn("dblCashEquivalent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCashEquivalent);
                this.columndtmCreated = new global::System.Data.DataColumn("dtmCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreated);
                this.columndtmModified = new global::System.Data.DataColumn("dtmModified", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmModified);
                this.columndblBFAmountMadeGood = new global::System.Data.DataColumn("dblBFAmountMadeGood", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFAmountMadeGood);
                this.columndblBFCashEquivalent = new global::System.Data.DataColumn("dblBFCashEquivalent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFCashEquivalent);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columndblTaxableBenefit = new global::System.Data.DataColumn("dblTaxableBenefit", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxableBenefit);
                this.columndblBFTaxableBenefit = new global::System.Data.DataColumn("dblBFTaxableBenefit", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFTaxableBenefit);
                this.columndblCurrentAnnualTaxableBenefit = new global::System.Data.DataColumn("dblCurrentAnnualTaxableBenefit", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCurrentAnnualTaxableBenefit);
                this.columnlngFKEmployeeBenefitInKind = new global::System.Data.DataColumn("lngFKEmployeeBenefitInKind", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployeeBenefitInKind);
            }

            public tblPayBenefitInKindRow NewtblPayBenefitInKindRow() { return ((tblPayBenefitInKindRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayBenefitInKindRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayBenefitInKindRow); }
        }

        public partial class tblPayBenefitInKindRow : global::System.Data.DataRow {
            private tblPayBenefitInKindDataTable tabletblPayBenefitInKind;

            internal tblPayBenefitInKindRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPayBenefitInKind = ((tblPayBenefitInKindDataTable)(this.Table)); }

            public int lngPKPayBenefitInKind {
                get {
                    try { return ((int)(this[this.tabletblPayBenefitInKind.lngPKPayBenefitInKindColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayBenefitInKind' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.lngPKPayBenefitInKindColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblPayBenefitInKind.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.lngFKEmployeeColumn] = value; }
            }

            public int lngenmBenefitInKindType {
                get {
                    try { return ((int)(this[this.tabletblPayBenefitInKind.lngenmBenefitInKindTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmBenefitInKindType' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.lngenmBenefitInKindTypeColumn] = value; }
            }

            public double dblValue1 {
                get {
                    try { return ((double)(this[this.tabletblPayBenefitInKind.dblValue1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblValue1' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.dblValue1Column] = value; }
            }

            public double dblValue2 {
                get {
                    try { return ((double)(this[this.tabletblPayBenefitInKind.dblValue2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblValue2' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.dblValue2Column] = value; }
            }

            public double dblAmountMadeGood {
                get {
                    try { return ((double)(this[this.tabletblPayBenefitInKind.dblAmountMadeGoodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmountMadeGood' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.dblAmountMadeGoodColumn] = value; }
            }

            public double dblCashEquivalent {
                get {
                    try { return ((double)(this[this.tabletblPayBenefitInKind.dblCashEquivalentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCashEquivalent' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.dblCashEquivalentColumn] = value; }
            }

            public global::System.DateTime dtmCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayBenefitInKind.dtmCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreated' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.dtmCreatedColumn] = value; }
            }

            public global::System.DateTime dtmModified {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayBenefitInKind.dtmModifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmModified' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.dtmModifiedColumn] = value; }
            }

            public double dblBFAmountMadeGood {
                get {
                    try { return ((double)(this[this.tabletblPayBenefitInKind.dblBFAmountMadeGoodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFAmountMadeGood' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.dblBFAmountMadeGoodColumn] = value; }
            }

            public double dblBFCashEquivalent {
                get {
                    try { return ((double)(this[this.tabletblPayBenefitInKind.dblBFCashEquivalentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFCashEquivalent' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.dblBFCashEquivalentColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPayBenefitInKind.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.lngFKPayColumn] = value; }
            }

            public double dblTaxableBenefit {
                get {
                    try { return ((double)(this[this.tabletblPayBenefitInKind.dblTaxableBenefitColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxableBenefit' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.dblTaxableBenefitColumn] = value; }
            }

            public double dblBFTaxableBenefit {
                get {
                    try { return ((double)(this[this.tabletblPayBenefitInKind.dblBFTaxableBenefitColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFTaxableBenefit' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.dblBFTaxableBenefitColumn] = value; }
            }

            public double dblCurrentAnnualTaxableBenefit {
                get {
                    try { return ((double)(this[this.tabletblPayBenefitInKind.dblCurrentAnnualTaxableBenefitColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCurrentAnnualTaxableBenefit' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.dblCurrentAnnualTaxableBenefitColumn] = value; }
            }

            public int lngFKEmployeeBenefitInKind {
                get {
                    try { return ((int)(this[this.tabletblPayBenefitInKind.lngFKEmployeeBenefitInKindColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployeeBenefitInKind' in table 'tblPayBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayBenefitInKind.lngFKEmployeeBenefitInKindColumn] = value; }
            }
        }
    }
}
