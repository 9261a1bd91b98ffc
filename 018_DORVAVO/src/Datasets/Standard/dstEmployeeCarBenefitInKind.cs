// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeCarBenefitInKind : global::System.Data.DataSet {
        private tblEmployeeCarBenefitInKindDataTable tabletblEmployeeCarBenefitInKind;

        public dstEmployeeCarBenefitInKind() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeCarBenefitInKindDataTable tblEmployeeCarBenefitInKind { get { return this.tabletblEmployeeCarBenefitInKind; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeCarBenefitInKind cln = ((dstEmployeeCarBenefitInKind)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeCarBenefitInKind = ((tblEmployeeCarBenefitInKindDataTable)(base.Tables["tblEmployeeCarBenefitInKind"]));
            if ((this.tabletblEmployeeCarBenefitInKind != null)) {
                this.tabletblEmployeeCarBenefitInKind.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeCarBenefitInKind";
            this.tabletblEmployeeCarBenefitInKind = new tblEmployeeCarBenefitInKindDataTable();
            base.Tables.Add(this.tabletblEmployeeCarBenefitInKind);
        }

        public partial class tblEmployeeCarBenefitInKindDataTable : global::System.Data.TypedTableBase<tblEmployeeCarBenefitInKindRow> {
            private global::System.Data.DataColumn columnlngPKEmployeeCarBenefitInKind;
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
            private global::System.Data.DataColumn columndblCashEquivalentOfCar;
            private global::System.Data.DataColumn columndblCashEquivalentOfFuel;
            private global::System.Data.DataColumn columnblnFreeFuelReinstated;
            private global::System.Data.DataColumn columnblnRTIFieldsUpdated;

            public tblEmployeeCarBenefitInKindDataTable() {
                this.TableName = "tblEmployeeCarBenefitInKind";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeCarBenefitInKindColumn { get { return this.columnlngPKEmployeeCarBenefitInKind; } }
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
            public global::System.Data.DataColumn dblCashEquivalentOfCarColumn { get { return this.columndblCashEquivalentOfCar; } }
            public global::System.Data.DataColumn dblCashEquivalentOfFuelColumn { get { return this.columndblCashEquivalentOfFuel; } }
            public global::System.Data.DataColumn blnFreeFuelReinstatedColumn { get { return this.columnblnFreeFuelReinstated; } }
            public global::System.Data.DataColumn blnRTIFieldsUpdatedColumn { get { return this.columnblnRTIFieldsUpdated; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeCarBenefitInKindRow this[int index] { get { return ((tblEmployeeCarBenefitInKindRow)(this.Rows[index])); } }

            public void AddtblEmployeeCarBenefitInKindRow(tblEmployeeCarBenefitInKindRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeCarBenefitInKindDataTable cln = ((tblEmployeeCarBenefitInKindDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeCarBenefitInKindDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeCarBenefitInKind = base.Columns["lngPKEmployeeCarBenefitInKind"];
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
                this.columndblCashEquivalentOfCar = base.Columns["dblCashEquivalentOfCar"];
                this.columndblCashEquivalentOfFuel = base.Columns["dblCashEquivalentOfFuel"];
                this.columnblnFreeFuelReinstated = base.Columns["blnFreeFuelReinstated"];
                this.columnblnRTIFieldsUpdated = base.Columns["blnRTIFieldsUpdated"];
            }

            private void InitClass() {
                this.columnlngPKEmployeeCarBenefitInKind = new global::System.Data.DataColumn("lngPKEmployeeCarBenefitInKind", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeCarBenefitInKind);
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
                this.columndblCashEquivalentOfCar = new global::System.Data.DataColumn("dblCashEquivalentOfCar", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCashEquivalentOfCar);
                this.columndblCashEquivalentOfFuel = new global::System.Data.DataColumn("dblCashEquivalentOfFuel", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCashEquivalentOfFuel);
                this.columnblnFreeFuelReinstated = new global::System.Data.DataColumn("blnFreeFuelReinstated", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFreeFuelReinstated);
                this.columnblnRTIFieldsUpdated = new global::System.Data.DataColumn("blnRTIFieldsUpdated", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnRTIFieldsUpdated);
            }

            public tblEmployeeCarBenefitInKindRow NewtblEmployeeCarBenefitInKindRow() { return ((tblEmployeeCarBenefitInKindRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeCarBenefitInKindRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeCarBenefitInKindRow); }
        }

        public partial class tblEmployeeCarBenefitInKindRow : global::System.Data.DataRow {
            private tblEmployeeCarBenefitInKindDataTable tabletblEmployeeCarBenefitInKind;

            internal tblEmployeeCarBenefitInKindRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeCarBenefitInKind = ((tblEmployeeCarBenefitInKindDataTable)(this.Table)); }

            public int lngPKEmployeeCarBenefitInKind {
                get {
                    try { return ((int)(this[this.tabletblEmployeeCarBenefitInKind.lngPKEmployeeCarBenefitInKindColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeCarBenefitInKind' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.lngPKEmployeeCarBenefitInKindColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeCarBenefitInKind.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.lngFKEmployeeColumn] = value; }
            }

            public string strMakeAndModel {
                get {
                    try { return ((string)(this[this.tabletblEmployeeCarBenefitInKind.strMakeAndModelColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMakeAndModel' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.strMakeAndModelColumn] = value; }
            }

            public string strRegistrationNumber {
                get {
                    try { return ((string)(this[this.tabletblEmployeeCarBenefitInKind.strRegistrationNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRegistrationNumber' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.strRegistrationNumberColumn] = value; }
            }

            public global::System.DateTime dtmRegistrationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeCarBenefitInKind.dtmRegistrationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmRegistrationDate' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dtmRegistrationDateColumn] = value; }
            }

            public double dblCO2Emissions {
                get {
                    try { return ((double)(this[this.tabletblEmployeeCarBenefitInKind.dblCO2EmissionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCO2Emissions' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dblCO2EmissionsColumn] = value; }
            }

            public bool blnNoApprovedCO2EmissionsFigure {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeCarBenefitInKind.blnNoApprovedCO2EmissionsFigureColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNoApprovedCO2EmissionsFigure' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.blnNoApprovedCO2EmissionsFigureColumn] = value; }
            }

            public int lngEngineSize {
                get {
                    try { return ((int)(this[this.tabletblEmployeeCarBenefitInKind.lngEngineSizeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEngineSize' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.lngEngineSizeColumn] = value; }
            }

            public int lngenmFuelOrPowerType {
                get {
                    try { return ((int)(this[this.tabletblEmployeeCarBenefitInKind.lngenmFuelOrPowerTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmFuelOrPowerType' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.lngenmFuelOrPowerTypeColumn] = value; }
            }

            public global::System.DateTime dtmAvailableFrom {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeCarBenefitInKind.dtmAvailableFromColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAvailableFrom' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dtmAvailableFromColumn] = value; }
            }

            public global::System.DateTime dtmAvailableTo {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeCarBenefitInKind.dtmAvailableToColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAvailableTo' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dtmAvailableToColumn] = value; }
            }

            public double dblListPrice {
                get {
                    try { return ((double)(this[this.tabletblEmployeeCarBenefitInKind.dblListPriceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblListPrice' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dblListPriceColumn] = value; }
            }

            public double dblAccessoriesPrice {
                get {
                    try { return ((double)(this[this.tabletblEmployeeCarBenefitInKind.dblAccessoriesPriceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAccessoriesPrice' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dblAccessoriesPriceColumn] = value; }
            }

            public double dblCapitalContributions {
                get {
                    try { return ((double)(this[this.tabletblEmployeeCarBenefitInKind.dblCapitalContributionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCapitalContributions' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dblCapitalContributionsColumn] = value; }
            }

            public double dblAmountPaidForPrivateUse {
                get {
                    try { return ((double)(this[this.tabletblEmployeeCarBenefitInKind.dblAmountPaidForPrivateUseColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmountPaidForPrivateUse' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dblAmountPaidForPrivateUseColumn] = value; }
            }

            public int lngenmFreeFuelStatus {
                get {
                    try { return ((int)(this[this.tabletblEmployeeCarBenefitInKind.lngenmFreeFuelStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmFreeFuelStatus' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.lngenmFreeFuelStatusColumn] = value; }
            }

            public global::System.DateTime dtmDateFreeFuelProvided {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeCarBenefitInKind.dtmDateFreeFuelProvidedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateFreeFuelProvided' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dtmDateFreeFuelProvidedColumn] = value; }
            }

            public global::System.DateTime dtmDateFreeFuelWithdrawn {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeCarBenefitInKind.dtmDateFreeFuelWithdrawnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateFreeFuelWithdrawn' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dtmDateFreeFuelWithdrawnColumn] = value; }
            }

            public string strCheckSum {
                get {
                    try { return ((string)(this[this.tabletblEmployeeCarBenefitInKind.strCheckSumColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCheckSum' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.strCheckSumColumn] = value; }
            }

            public global::System.DateTime dtmCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeCarBenefitInKind.dtmCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreated' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dtmCreatedColumn] = value; }
            }

            public global::System.DateTime dtmModified {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeCarBenefitInKind.dtmModifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmModified' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dtmModifiedColumn] = value; }
            }

            public double dblCashEquivalentOfCar {
                get {
                    try { return ((double)(this[this.tabletblEmployeeCarBenefitInKind.dblCashEquivalentOfCarColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCashEquivalentOfCar' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dblCashEquivalentOfCarColumn] = value; }
            }

            public double dblCashEquivalentOfFuel {
                get {
                    try { return ((double)(this[this.tabletblEmployeeCarBenefitInKind.dblCashEquivalentOfFuelColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCashEquivalentOfFuel' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.dblCashEquivalentOfFuelColumn] = value; }
            }

            public bool blnFreeFuelReinstated {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeCarBenefitInKind.blnFreeFuelReinstatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFreeFuelReinstated' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.blnFreeFuelReinstatedColumn] = value; }
            }

            public bool blnRTIFieldsUpdated {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeCarBenefitInKind.blnRTIFieldsUpdatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRTIFieldsUpdated' in table 'tblEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeCarBenefitInKind.blnRTIFieldsUpdatedColumn] = value; }
            }
        }
    }
}
