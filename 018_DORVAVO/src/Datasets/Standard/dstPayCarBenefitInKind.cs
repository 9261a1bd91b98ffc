// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPayCarBenefitInKind : global::System.Data.DataSet {
        private tblPayCarBenefitInKindDataTable tabletblPayCarBenefitInKind;

        public dstPayCarBenefitInKind() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayCarBenefitInKindDataTable tblPayCarBenefitInKind { get { return this.tabletblPayCarBenefitInKind; } }

        public override global::System.Data.DataSet Clone() {
            dstPayCarBenefitInKind cln = ((dstPayCarBenefitInKind)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPayCarBenefitInKind = ((tblPayCarBenefitInKindDataTable)(base.Tables["tblPayCarBenefitInKind"]));
            if ((this.tabletblPayCarBenefitInKind != null)) {
                this.tabletblPayCarBenefitInKind.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPayCarBenefitInKind";
            this.tabletblPayCarBenefitInKind = new tblPayCarBenefitInKindDataTable();
            base.Tables.Add(this.tabletblPayCarBenefitInKind);
        }

        public partial class tblPayCarBenefitInKindDataTable : global::System.Data.TypedTableBase<tblPayCarBenefitInKindRow> {
            private global::System.Data.DataColumn columnlngPKPayCarBenefitInKind;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnstrMakeAndModel;
            private global::System.Data.DataColumn columnstrRegistrationNumber;
            private global::System.Data.DataColumn columndtmRegistrationDate;
            private global::System.Data.DataColumn columndblCO2Emissions;
            private global::System.Data.DataColumn columnblnNoApprovedCO2EmissionsFigure;
            private global::System.Data.DataColumn columnlngEngineSize;
            private global::System.Data.DataColumn columnlngenmFuelOrPowerType;
            private global::System.Data.DataColumn columndtmAvailableFrom;
            private global::System.Data.DataColumn columndtmAvailableTo;
            private global::System.Data.DataColumn columndblListPrice;
            private global::System.Data.DataColumn columndblAccessoriesPrice;
            private global::System.Data.DataColumn columndblCapitalContributions;
            private global::System.Data.DataColumn columndblAmountPaidForPrivateUse;
            private global::System.Data.DataColumn columnlngenmFreeFuelStatus;
            private global::System.Data.DataColumn columndtmDateFreeFuelProvided;
            private global::System.Data.DataColumn columndtmDateFreeFuelWithdrawn;
            private global::System.Data.DataColumn columnstrCheckSum;
            private global::System.Data.DataColumn columndtmCreated;
            private global::System.Data.DataColumn columndtmModified;
            private global::System.Data.DataColumn columndblCashEquivalent;
            private global::System.Data.DataColumn columndblBFCashEquivalent;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columndblFuelCashEquivalent;
            private global::System.Data.DataColumn columndblBFFuelCashEquivalent;
            private global::System.Data.DataColumn columnlngFKEmployeeCarBenefitInKind;

            public tblPayCarBenefitInKindDataTable() {
                this.TableName = "tblPayCarBenefitInKind";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayCarBenefitInKindColumn { get { return this.columnlngPKPayCarBenefitInKind; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn strMakeAndModelColumn { get { return this.columnstrMakeAndModel; } }
            public global::System.Data.DataColumn strRegistrationNumberColumn { get { return this.columnstrRegistrationNumber; } }
            public global::System.Data.DataColumn dtmRegistrationDateColumn { get { return this.columndtmRegistrationDate; } }
            public global::System.Data.DataColumn dblCO2EmissionsColumn { get { return this.columndblCO2Emissions; } }
            public global::System.Data.DataColumn blnNoApprovedCO2EmissionsFigureColumn { get { return this.columnblnNoApprovedCO2EmissionsFigure; } }
            public global::System.Data.DataColumn lngEngineSizeColumn { get { return this.columnlngEngineSize; } }
            public global::System.Data.DataColumn lngenmFuelOrPowerTypeColumn { get { return this.columnlngenmFuelOrPowerType; } }
            public global::System.Data.DataColumn dtmAvailableFromColumn { get { return this.columndtmAvailableFrom; } }
            public global::System.Data.DataColumn dtmAvailableToColumn { get { return this.columndtmAvailableTo; } }
            public global::System.Data.DataColumn dblListPriceColumn { get { return this.columndblListPrice; } }
            public global::System.Data.DataColumn dblAccessoriesPriceColumn { get { return this.columndblAccessoriesPrice; } }
            public global::System.Data.DataColumn dblCapitalContributionsColumn { get { return this.columndblCapitalContributions; } }
            public global::System.Data.DataColumn dblAmountPaidForPrivateUseColumn { get { return this.columndblAmountPaidForPrivateUse; } }
            public global::System.Data.DataColumn lngenmFreeFuelStatusColumn { get { return this.columnlngenmFreeFuelStatus; } }
            public global::System.Data.DataColumn dtmDateFreeFuelProvidedColumn { get { return this.columndtmDateFreeFuelProvided; } }
            public global::System.Data.DataColumn dtmDateFreeFuelWithdrawnColumn { get { return this.columndtmDateFreeFuelWithdrawn; } }
            public global::System.Data.DataColumn strCheckSumColumn { get { return this.columnstrCheckSum; } }
            public global::System.Data.DataColumn dtmCreatedColumn { get { return this.columndtmCreated; } }
            public global::System.Data.DataColumn dtmModifiedColumn { get { return this.columndtmModified; } }
            public global::System.Data.DataColumn dblCashEquivalentColumn { get { return this.columndblCashEquivalent; } }
            public global::System.Data.DataColumn dblBFCashEquivalentColumn { get { return this.columndblBFCashEquivalent; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn dblFuelCashEquivalentColumn { get { return this.columndblFuelCashEquivalent; } }
            public global::System.Data.DataColumn dblBFFuelCashEquivalentColumn { get { return this.columndblBFFuelCashEquivalent; } }
            public global::System.Data.DataColumn lngFKEmployeeCarBenefitInKindColumn { get { return this.columnlngFKEmployeeCarBenefitInKind; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayCarBenefitInKindRow this[int index] { get { return ((tblPayCarBenefitInKindRow)(this.Rows[index])); } }

            public void AddtblPayCarBenefitInKindRow(tblPayCarBenefitInKindRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayCarBenefitInKindDataTable cln = ((tblPayCarBenefitInKindDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayCarBenefitInKindDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayCarBenefitInKind = base.Columns["lngPKPayCarBenefitInKind"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnstrMakeAndModel = base.Columns["strMakeAndModel"];
                this.columnstrRegistrationNumber = base.Columns["strRegistrationNumber"];
                this.columndtmRegistrationDate = base.Columns["dtmRegistrationDate"];
                this.columndblCO2Emissions = base.Columns["dblCO2Emissions"];
                this.columnblnNoApprovedCO2EmissionsFigure = base.Columns["blnNoApprovedCO2EmissionsFigure"];
                this.columnlngEngineSize = base.Columns["lngEngineSize"];
                this.columnlngenmFuelOrPowerType = base.Columns["lngenmFuelOrPowerType"];
                this.columndtmAvailableFrom = base.Columns["dtmAvailableFrom"];
                this.columndtmAvailableTo = base.Columns["dtmAvailableTo"];
                this.columndblListPrice = base.Columns["dblListPrice"];
                this.columndblAccessoriesPrice = base.Columns["dblAccessoriesPrice"];
                this.columndblCapitalContributions = base.Columns["dblCapitalContributions"];
                this.columndblAmountPaidForPrivateUse = base.Columns["dblAmountPaidForPrivateUse"];
                this.columnlngenmFreeFuelStatus = base.Columns["lngenmFreeFuelStatus"];
                this.columndtmDateFreeFuelProvided = base.Columns["dtmDateFreeFuelProvided"];
                this.columndtmDateFreeFuelWithdrawn = base.Columns["dtmDateFreeFuelWithdrawn"];
                this.columnstrCheckSum = base.Columns["strCheckSum"];
                this.columndtmCreated = base.Columns["dtmCreated"];
                this.columndtmModified = base.Columns["dtmModified"];
                this.columndblCashEquivalent = base.Columns["dblCashEquivalent"];
                this.columndblBFCashEquivalent = base.Columns["dblBFCashEquivalent"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columndblFuelCashEquivalent = base.Columns["dblFuelCashEquivalent"];
                this.columndblBFFuelCashEquivalent = base.Columns["dblBFFuelCashEquivalent"];
                this.columnlngFKEmployeeCarBenefitInKind = base.Columns["lngFKEmployeeCarBenefitInKind"];
            }

            private void InitClass() {
                this.columnlngPKPayCarBenefitInKind = new global::System.Data.DataColumn("lngPKPayCarBenefitInKind", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayCarBenefitInKind);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnstrMakeAndModel = new global::System.Data.DataColumn("strMakeAndModel", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrMakeAndModel);
                this.columnstrRegistrationNumber = new global::System.Data.DataColumn("strRegistrationNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRegistrationNumber);
                this.columndtmRegistrationDate = new global::System.Data.DataColumn("dtmRegistrationDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmRegistrationDate);
                this.columndblCO2Emissions = new global::System.Data.DataColumn("dblCO2Emissions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCO2Emissions);
                this.columnblnNoApprovedCO2EmissionsFigure = new global::System.Data.DataColumn("blnNoApprovedCO2EmissionsFigure", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnNoApprovedCO2EmissionsFigure);
                this.columnlngEngineSize = new global::System.Data.DataColumn("lngEngineSize", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEngineSize);
                this.columnlngenmFuelOrPowerType = new global::System.Data.DataColumn("lngenmFuelOrPowerType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmFuelOrPowerType);
                this.columndtmAvailableFrom = new global::System.Data.DataColumn("dtmAvailableFrom", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmAvailableFrom);
                this.columndtmAvailableTo = new global::System.Data.DataColumn("dtmAvailableTo", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmAvailableTo);
                this.columndblListPrice = new global::System.Data.DataColumn("dblListPrice", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblListPrice);
                this.columndblAccessoriesPrice = new global::System.Data.DataColumn("dblAccessoriesPrice", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAccessoriesPrice);
                this.columndblCapitalContributions = new global::System.Data.DataColumn("dblCapitalContributions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCapitalContributions);
                this.columndblAmountPaidForPrivateUse = new global::System.Data.DataColumn("dblAmountPaidForPrivateUse", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmountPaidForPrivateUse);
                this.columnlngenmFreeFuelStatus = new global::System.Data.DataColumn("lngenmFreeFuelStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmFreeFuelStatus);
                this.columndtmDateFreeFuelProvided = new global::System.Data.DataColumn("dtmDateFreeFuelProvided", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateFreeFuelProvided);
                this.columndtmDateFreeFuelWithdrawn = new global::System.Data.DataColumn("dtmDateFreeFuelWithdrawn", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateFreeFuelWithdrawn);
                this.columnstrCheckSum = new global::System.Data.DataColumn("strCheckSum", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCheckSum);
                this.columndtmCreated = new global::System.Data.DataColumn("dtmCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreated);
                this.columndtmModified = new global::System.Data.DataColumn("dtmModified", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmModified);
                this.columndblCashEquivalent = new global::System.Data.DataColumn("dblCashEquivalent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCashEquivalent);
                this.columndblBFCashEquivalent = new global::System.Data.DataColumn("dblBFCashEquivalent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFCashEquivalent);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columndblFuelCashEquivalent = new global::System.Data.DataColumn("dblFuelCashEquivalent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFuelCashEquivalent);
                this.columndblBFFuelCashEquivalent = new global::System.Data.DataColumn("dblBFFuelCashEquivalent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFFuelCashEquivalent);
                this.columnlngFKEmployeeCarBenefitInKind = new global::System.Data.DataColumn("lngFKEmployeeCarBenefitInKind", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployeeCarBenefitInKind);
            }

            public tblPayCarBenefitInKindRow NewtblPayCarBenefitInKindRow() { return ((tblPayCarBenefitInKindRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayCarBenefitInKindRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayCarBenefitInKindRow); }
        }

        public partial class tblPayCarBenefitInKindRow : global::System.Data.DataRow {
            private tblPayCarBenefitInKindDataTable tabletblPayCarBenefitInKind;

            internal tblPayCarBenefitInKindRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPayCarBenefitInKind = ((tblPayCarBenefitInKindDataTable)(this.Table)); }

            public int lngPKPayCarBenefitInKind {
                get {
                    try { return ((int)(this[this.tabletblPayCarBenefitInKind.lngPKPayCarBenefitInKindColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayCarBenefitInKind' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.lngPKPayCarBenefitInKindColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblPayCarBenefitInKind.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.lngFKEmployeeColumn] = value; }
            }

            public string strMakeAndModel {
                get {
                    try { return ((string)(this[this.tabletblPayCarBenefitInKind.strMakeAndModelColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMakeAndModel' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.strMakeAndModelColumn] = value; }
            }

            public string strRegistrationNumber {
                get {
                    try { return ((string)(this[this.tabletblPayCarBenefitInKind.strRegistrationNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRegistrationNumber' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.strRegistrationNumberColumn] = value; }
            }

            public global::System.DateTime dtmRegistrationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayCarBenefitInKind.dtmRegistrationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmRegistrationDate' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dtmRegistrationDateColumn] = value; }
            }

            public double dblCO2Emissions {
                get {
                    try { return ((double)(this[this.tabletblPayCarBenefitInKind.dblCO2EmissionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCO2Emissions' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dblCO2EmissionsColumn] = value; }
            }

            public bool blnNoApprovedCO2EmissionsFigure {
                get {
                    try { return ((bool)(this[this.tabletblPayCarBenefitInKind.blnNoApprovedCO2EmissionsFigureColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNoApprovedCO2EmissionsFigure' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.blnNoApprovedCO2EmissionsFigureColumn] = value; }
            }

            public int lngEngineSize {
                get {
                    try { return ((int)(this[this.tabletblPayCarBenefitInKind.lngEngineSizeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEngineSize' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.lngEngineSizeColumn] = value; }
            }

            public int lngenmFuelOrPowerType {
                get {
                    try { return ((int)(this[this.tabletblPayCarBenefitInKind.lngenmFuelOrPowerTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmFuelOrPowerType' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.lngenmFuelOrPowerTypeColumn] = value; }
            }

            public global::System.DateTime dtmAvailableFrom {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayCarBenefitInKind.dtmAvailableFromColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAvailableFrom' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dtmAvailableFromColumn] = value; }
            }

            public global::System.DateTime dtmAvailableTo {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayCarBenefitInKind.dtmAvailableToColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAvailableTo' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dtmAvailableToColumn] = value; }
            }

            public double dblListPrice {
                get {
                    try { return ((double)(this[this.tabletblPayCarBenefitInKind.dblListPriceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblListPrice' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dblListPriceColumn] = value; }
            }

            public double dblAccessoriesPrice {
                get {
                    try { return ((double)(this[this.tabletblPayCarBenefitInKind.dblAccessoriesPriceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAccessoriesPrice' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dblAccessoriesPriceColumn] = value; }
            }

            public double dblCapitalContributions {
                get {
                    try { return ((double)(this[this.tabletblPayCarBenefitInKind.dblCapitalContributionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCapitalContributions' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dblCapitalContributionsColumn] = value; }
            }

            public double dblAmountPaidForPrivateUse {
                get {
                    try { return ((double)(this[this.tabletblPayCarBenefitInKind.dblAmountPaidForPrivateUseColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmountPaidForPrivateUse' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dblAmountPaidForPrivateUseColumn] = value; }
            }

            public int lngenmFreeFuelStatus {
                get {
                    try { return ((int)(this[this.tabletblPayCarBenefitInKind.lngenmFreeFuelStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmFreeFuelStatus' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.lngenmFreeFuelStatusColumn] = value; }
            }

            public global::System.DateTime dtmDateFreeFuelProvided {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayCarBenefitInKind.dtmDateFreeFuelProvidedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateFreeFuelProvided' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dtmDateFreeFuelProvidedColumn] = value; }
            }

            public global::System.DateTime dtmDateFreeFuelWithdrawn {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayCarBenefitInKind.dtmDateFreeFuelWithdrawnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateFreeFuelWithdrawn' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dtmDateFreeFuelWithdrawnColumn] = value; }
            }

            public string strCheckSum {
                get {
                    try { return ((string)(this[this.tabletblPayCarBenefitInKind.strCheckSumColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCheckSum' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.strCheckSumColumn] = value; }
            }

            public global::System.DateTime dtmCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayCarBenefitInKind.dtmCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreated' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dtmCreatedColumn] = value; }
            }

            public global::System.DateTime dtmModified {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayCarBenefitInKind.dtmModifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmModified' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dtmModifiedColumn] = value; }
            }

            public double dblCashEquivalent {
                get {
                    try { return ((double)(this[this.tabletblPayCarBenefitInKind.dblCashEquivalentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCashEquivalent' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dblCashEquivalentColumn] = value; }
            }

            public double dblBFCashEquivalent {
                get {
                    try { return ((double)(this[this.tabletblPayCarBenefitInKind.dblBFCashEquivalentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFCashEquivalent' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dblBFCashEquivalentColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPayCarBenefitInKind.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.lngFKPayColumn] = value; }
            }

            public double dblFuelCashEquivalent {
                get {
                    try { return ((double)(this[this.tabletblPayCarBenefitInKind.dblFuelCashEquivalentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFuelCashEquivalent' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dblFuelCashEquivalentColumn] = value; }
            }

            public double dblBFFuelCashEquivalent {
                get {
                    try { return ((double)(this[this.tabletblPayCarBenefitInKind.dblBFFuelCashEquivalentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFFuelCashEquivalent' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.dblBFFuelCashEquivalentColumn] = value; }
            }

            public int lngFKEmployeeCarBenefitInKind {
                get {
                    try { return ((int)(this[this.tabletblPayCarBenefitInKind.lngFKEmployeeCarBenefitInKindColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployeeCarBenefitInKind' in table 'tblPayCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayCarBenefitInKind.lngFKEmployeeCarBenefitInKindColumn] = value; }
            }
        }
    }
}
