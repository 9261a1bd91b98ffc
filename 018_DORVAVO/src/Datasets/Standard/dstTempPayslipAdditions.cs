// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempPayslipAdditions : global::System.Data.DataSet {
        private tblTempPayslipAdditionsDataTable tabletblTempPayslipAdditions;

        public dstTempPayslipAdditions() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempPayslipAdditionsDataTable tblTempPayslipAdditions { get { return this.tabletblTempPayslipAdditions; } }

        public override global::System.Data.DataSet Clone() {
            dstTempPayslipAdditions cln = ((dstTempPayslipAdditions)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempPayslipAdditions = ((tblTempPayslipAdditionsDataTable)(base.Tables["tblTempPayslipAdditions"]));
            if ((this.tabletblTempPayslipAdditions != null)) {
                this.tabletblTempPayslipAdditions.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempPayslipAdditions";
            this.tabletblTempPayslipAdditions = new tblTempPayslipAdditionsDataTable();
            base.Tables.Add(this.tabletblTempPayslipAdditions);
        }

        public partial class tblTempPayslipAdditionsDataTable : global::System.Data.TypedTableBase<tblTempPayslipAdditionsRow> {
            private global::System.Data.DataColumn columnlngPKTempPayslipAdditions;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columnlngPayWM;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columndblRemainingAdditions;
            private global::System.Data.DataColumn columnstrDescription1;
            private global::System.Data.DataColumn columndblNoHours1;
            private global::System.Data.DataColumn columndblRate1;
            private global::System.Data.DataColumn columndblAmount1;
            private global::System.Data.DataColumn columnstrDescription2;
            private global::System.Data.DataColumn columndblNoHours2;
            private global::System.Data.DataColumn columndblRate2;
            private global::System.Data.DataColumn columndblAmount2;
            private global::System.Data.DataColumn columnstrDescription3;
            private global::System.Data.DataColumn columndblNoHours3;
            private global::System.Data.DataColumn columndblRate3;
            private global::System.Data.DataColumn columndblAmount3;
            private global::System.Data.DataColumn columnstrDescription4;
            private global::System.Data.DataColumn columndblNoHours4;
            private global::System.Data.DataColumn columndblRate4;
            private global::System.Data.DataColumn columndblAmount4;
            private global::System.Data.DataColumn columnstrDescription5;
            private global::System.Data.DataColumn columndblNoHours5;
            private global::System.Data.DataColumn columndblRate5;
            private global::System.Data.DataColumn columndblAmount5;
            private global::System.Data.DataColumn columnstrDescription6;
            private global::System.Data.DataColumn columndblNoHours6;
            private global::System.Data.DataColumn columndblRate6;
            private global::System.Data.DataColumn columndblAmount6;
            private global::System.Data.DataColumn columnstrDescription7;
            private global::System.Data.DataColumn columndblNoHours7;
            private global::System.Data.DataColumn columndblRate7;
            private global::System.Data.DataColumn columndblAmount7;
            private global::System.Data.DataColumn columnstrDescription8;
            private global::System.Data.DataColumn columndblNoHours8;
            private global::System.Data.DataColumn columndblRate8;
            private global::System.Data.DataColumn columndblAmount8;
            private global::System.Data.DataColumn columnstrDescription9;
            private global::System.Data.DataColumn columndblNoHours9;
            private global::System.Data.DataColumn columndblRate9;
            private global::System.Data.DataColumn columndblAmount9;
            private global::System.Data.DataColumn columnstrDescription10;
            private global::System.Data.DataColumn columndblNoHours10;
            private global::System.Data.DataColumn columndblRate10;
            private global::System.Data.DataColumn columndblAmount10;
            private global::System.Data.DataColumn columnstrDescription11;
            private global::System.Data.DataColumn columndblNoHours11;
            private global::System.Data.DataColumn columndblRate11;
            private global::System.Data.DataColumn columndblAmount11;
            private global::System.Data.DataColumn columnstrDescription12;
            private global::System.Data.DataColumn columndblNoHours12;
            private global::System.Data.DataColumn columndblRate12;
            private global::System.Data.DataColumn columndblAmount12;
            private global::System.Data.DataColumn columnstrDescription13;
            private global::System.Data.DataColumn columndblNoHours13;
            private global::System.Data.DataColumn columndblRate13;
            private global::System.Data.DataColumn columndblAmount13;
            private global::System.Data.DataColumn columnstrDescription14;
            private global::System.Data.DataColumn columndblNoHours14;
            private global::System.Data.DataColumn columndblRate14;
            private global::System.Data.DataColumn columndblAmount14;
            private global::System.Data.DataColumn columnstrDescription15;
            private global::System.Data.DataColumn columndblNoHours15;
            private global::System.Data.DataColumn columndblRate15;
            private global::System.Data.DataColumn columndblAmount15;
            private global::System.Data.DataColumn columndblExpenses;
            private global::System.Data.DataColumn columndblNonTaxableAdditions;
            private global::System.Data.DataColumn columnstrNonTaxableAdditionName;

            public tblTempPayslipAdditionsDataTable() {
                this.TableName = "tblTempPayslipAdditions";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempPayslipAdditionsColumn { get { return this.columnlngPKTempPayslipAdditions; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn lngPayWMColumn { get { return this.columnlngPayWM; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn dblRemainingAdditionsColumn { get { return this.columndblRemainingAdditions; } }
            public global::System.Data.DataColumn strDescription1Column { get { return this.columnstrDescription1; } }
            public global::System.Data.DataColumn dblNoHours1Column { get { return this.columndblNoHours1; } }
            public global::System.Data.DataColumn dblRate1Column { get { return this.columndblRate1; } }
            public global::System.Data.DataColumn dblAmount1Column { get { return this.columndblAmount1; } }
            public global::System.Data.DataColumn strDescription2Column { get { return this.columnstrDescription2; } }
            public global::System.Data.DataColumn dblNoHours2Column { get { return this.columndblNoHours2; } }
            public global::System.Data.DataColumn dblRate2Column { get { return this.columndblRate2; } }
            public global::System.Data.DataColumn dblAmount2Column { get { return this.columndblAmount2; } }
            public global::System.Data.DataColumn strDescription3Column { get { return this.columnstrDescription3; } }
            public global::System.Data.DataColumn dblNoHours3Column { get { return this.columndblNoHours3; } }
            public global::System.Data.DataColumn dblRate3Column { get { return this.columndblRate3; } }
            public global::System.Data.DataColumn dblAmount3Column { get { return this.columndblAmount3; } }
            public global::System.Data.DataColumn strDescription4Column { get { return this.columnstrDescription4; } }
            public global::System.Data.DataColumn dblNoHours4Column { get { return this.columndblNoHours4; } }
            public global::System.Data.DataColumn dblRate4Column { get { return this.columndblRate4; } }
            public global::System.Data.DataColumn dblAmount4Column { get { return this.columndblAmount4; } }
            public global::System.Data.DataColumn strDescription5Column { get { return this.columnstrDescription5; } }
            public global::System.Data.DataColumn dblNoHours5Column { get { return this.columndblNoHours5; } }
            public global::System.Data.DataColumn dblRate5Column { get { return this.columndblRate5; } }
            public global::System.Data.DataColumn dblAmount5Column { get { return this.columndblAmount5; } }
            public global::System.Data.DataColumn strDescription6Column { get { return this.columnstrDescription6; } }
            public global::System.Data.DataColumn dblNoHours6Column { get { return this.columndblNoHours6; } }
            public global::System.Data.DataColumn dblRate6Column { get { return this.columndblRate6; } }
            public global::System.Data.DataColumn dblAmount6Column { get { return this.columndblAmount6; } }
            public global::System.Data.DataColumn strDescription7Column { get { return this.columnstrDescription7; } }
            public global::System.Data.DataColumn dblNoHours7Column { get { return this.columndblNoHours7; } }
            public global::System.Data.DataColumn dblRate7Column { get { return this.columndblRate7; } }
            public global::System.Data.DataColumn dblAmount7Column { get { return this.columndblAmount7; } }
            public global::System.Data.DataColumn strDescription8Column { get { return this.columnstrDescription8; } }
            public global::System.Data.DataColumn dblNoHours8Column { get { return this.columndblNoHours8; } }
            public global::System.Data.DataColumn dblRate8Column { get { return this.columndblRate8; } }
            public global::System.Data.DataColumn dblAmount8Column { get { return this.columndblAmount8; } }
            public global::System.Data.DataColumn strDescription9Column { get { return this.columnstrDescription9; } }
            public global::System.Data.DataColumn dblNoHours9Column { get { return this.columndblNoHours9; } }
            public global::System.Data.DataColumn dblRate9Column { get { return this.columndblRate9; } }
            public global::System.Data.DataColumn dblAmount9Column { get { return this.columndblAmount9; } }
            public global::System.Data.DataColumn strDescription10Column { get { return this.columnstrDescription10; } }
            public global::System.Data.DataColumn dblNoHours10Column { get { return this.columndblNoHours10; } }
            public global::System.Data.DataColumn dblRate10Column { get { return this.columndblRate10; } }
            public global::System.Data.DataColumn dblAmount10Column { get { return this.columndblAmount10; } }
            public global::System.Data.DataColumn strDescription11Column { get { return this.columnstrDescription11; } }
            public global::System.Data.DataColumn dblNoHours11Column { get { return this.columndblNoHours11; } }
            public global::System.Data.DataColumn dblRate11Column { get { return this.columndblRate11; } }
            public global::System.Data.DataColumn dblAmount11Column { get { return this.columndblAmount11; } }
            public global::System.Data.DataColumn strDescription12Column { get { return this.columnstrDescription12; } }
            public global::System.Data.DataColumn dblNoHours12Column { get { return this.columndblNoHours12; } }
            public global::System.Data.DataColumn dblRate12Column { get { return this.columndblRate12; } }
            public global::System.Data.DataColumn dblAmount12Column { get { return this.columndblAmount12; } }
            public global::System.Data.DataColumn strDescription13Column { get { return this.columnstrDescription13; } }
            public global::System.Data.DataColumn dblNoHours13Column { get { return this.columndblNoHours13; } }
            public global::System.Data.DataColumn dblRate13Column { get { return this.columndblRate13; } }
            public global::System.Data.DataColumn dblAmount13Column { get { return this.columndblAmount13; } }
            public global::System.Data.DataColumn strDescription14Column { get { return this.columnstrDescription14; } }
            public global::System.Data.DataColumn dblNoHours14Column { get { return this.columndblNoHours14; } }
            public global::System.Data.DataColumn dblRate14Column { get { return this.columndblRate14; } }
            public global::System.Data.DataColumn dblAmount14Column { get { return this.columndblAmount14; } }
            public global::System.Data.DataColumn strDescription15Column { get { return this.columnstrDescription15; } }
            public global::System.Data.DataColumn dblNoHours15Column { get { return this.columndblNoHours15; } }
            public global::System.Data.DataColumn dblRate15Column { get { return this.columndblRate15; } }
            public global::System.Data.DataColumn dblAmount15Column { get { return this.columndblAmount15; } }
            public global::System.Data.DataColumn dblExpensesColumn { get { return this.columndblExpenses; } }
            public global::System.Data.DataColumn dblNonTaxableAdditionsColumn { get { return this.columndblNonTaxableAdditions; } }
            public global::System.Data.DataColumn strNonTaxableAdditionNameColumn { get { return this.columnstrNonTaxableAdditionName; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempPayslipAdditionsRow this[int index] { get { return ((tblTempPayslipAdditionsRow)(this.Rows[index])); } }

            public void AddtblTempPayslipAdditionsRow(tblTempPayslipAdditionsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempPayslipAdditionsDataTable cln = ((tblTempPayslipAdditionsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempPayslipAdditionsDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempPayslipAdditions = base.Columns["lngPKTempPayslipAdditions"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columnlngPayWM = base.Columns["lngPayWM"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columndblRemainingAdditions = base.Columns["dblRemainingAdditions"];
                this.columnstrDescription1 = base.Columns["strDescription1"];
                this.columndblNoHours1 = base.Columns["dblNoHours1"];
                this.columndblRate1 = base.Columns["dblRate1"];
                this.columndblAmount1 = base.Columns["dblAmount1"];
                this.columnstrDescription2 = base.Columns["strDescription2"];
                this.columndblNoHours2 = base.Columns["dblNoHours2"];
                this.columndblRate2 = base.Columns["dblRate2"];
                this.columndblAmount2 = base.Columns["dblAmount2"];
                this.columnstrDescription3 = base.Columns["strDescription3"];
                this.columndblNoHours3 = base.Columns["dblNoHours3"];
                this.columndblRate3 = base.Columns["dblRate3"];
                this.columndblAmount3 = base.Columns["dblAmount3"];
                this.columnstrDescription4 = base.Columns["strDescription4"];
                this.columndblNoHours4 = base.Columns["dblNoHours4"];
                this.columndblRate4 = base.Columns["dblRate4"];
                this.columndblAmount4 = base.Columns["dblAmount4"];
                this.columnstrDescription5 = base.Columns["strDescription5"];
                this.columndblNoHours5 = base.Columns["dblNoHours5"];
                this.columndblRate5 = base.Columns["dblRate5"];
                this.columndblAmount5 = base.Columns["dblAmount5"];
                this.columnstrDescription6 = base.Columns["strDescription6"];
                this.columndblNoHours6 = base.Columns["dblNoHours6"];
                this.columndblRate6 = base.Columns["dblRate6"];
                this.columndblAmount6 = base.Columns["dblAmount6"];
                this.columnstrDescription7 = base.Columns["strDescription7"];
                this.columndblNoHours7 = base.Columns["dblNoHours7"];
                this.columndblRate7 = base.Columns["dblRate7"];
                this.columndblAmount7 = base.Columns["dblAmount7"];
                this.columnstrDescription8 = base.Columns["strDescription8"];
                this.columndblNoHours8 = base.Columns["dblNoHours8"];
                this.columndblRate8 = base.Columns["dblRate8"];
                this.columndblAmount8 = base.Columns["dblAmount8"];
                this.columnstrDescription9 = base.Columns["strDescription9"];
                this.columndblNoHours9 = base.Columns["dblNoHours9"];
                this.columndblRate9 = base.Columns["dblRate9"];
                this.columndblAmount9 = base.Columns["dblAmount9"];
                this.columnstrDescription10 = base.Columns["strDescription10"];
                this.columndblNoHours10 = base.Columns["dblNoHours10"];
                this.columndblRate10 = base.Columns["dblRate10"];
                this.columndblAmount10 = base.Columns["dblAmount10"];
                this.columnstrDescription11 = base.Columns["strDescription11"];
                this.columndblNoHours11 = base.Columns["dblNoHours11"];
                this.columndblRate11 = base.Columns["dblRate11"];
                this.columndblAmount11 = base.Columns["dblAmount11"];
                this.columnstrDescription12 = base.Columns["strDescription12"];
                this.columndblNoHours12 = base.Columns["dblNoHours12"];
                this.columndblRate12 = base.Columns["dblRate12"];
                this.columndblAmount12 = base.Columns["dblAmount12"];
                this.columnstrDescription13 = base.Columns["strDescription13"];
                this.columndblNoHours13 = base.Columns["dblNoHours13"];
                this.columndblRate13 = base.Columns["dblRate13"];
                this.columndblAmount13 = base.Columns["dblAmount13"];
                this.columnstrDescription14 = base.Columns["strDescription14"];
                this.columndblNoHours14 = base.Columns["dblNoHours14"];
                this.columndblRate14 = base.Columns["dblRate14"];
                this.columndblAmount14 = base.Columns["dblAmount14"];
                this.columnstrDescription15 = base.Columns["strDescription15"];
                this.columndblNoHours15 = base.Columns["dblNoHours15"];
                this.columndblRate15 = base.Columns["dblRate15"];
                this.columndblAmount15 = base.Columns["dblAmount15"];
                this.columndblExpenses = base.Columns["dblExpenses"];
                this.columndblNonTaxableAdditions = base.Columns["dblNonTaxableAdditions"];
                this.columnstrNonTaxableAdditionName = base.Columns["strNonTaxableAdditionName"];
            }

            private void InitClass() {
                this.columnlngPKTempPayslipAdditions = new global::System.Data.DataColumn("lngPKTempPayslipAdditions", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempPayslipAdditions);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columnlngPayWM = new global::System.Data.DataColumn("lngPayWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayWM);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columndblRemainingAdditions = new global::System.Data.DataColumn("dblRemainingAdditions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRemainingAdditions);
                this.columnstrDescription1 = new global::System.Data.DataColumn("strDescription1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription1);
                this.columndblNoHours1 = new global::System.Data.DataColumn("dblNoHours1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours1);
                this.columndblRate1 = new global::System.Data.DataColumn("dblRate1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate1);
                this.columndblAmount1 = new global::System.Data.DataColumn("dblAmount1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount1);
                this.columnstrDescription2 = new global::System.Data.DataColumn("strDescription2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription2);
                this.columndblNoHours2 = new global::System.Data.DataColumn("dblNoHours2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours2);
                this.columndblRate2 = new global::System.Data.DataColumn("dblRate2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate2);
                this.columndblAmount2 = new global::System.Data.DataColumn("dblAmount2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount2);
                this.columnstrDescription3 = new global::System.Data.DataColumn("strDescription3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription3);
                this.columndblNoHours3 = new global::System.Data.DataColumn("dblNoHours3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours3);
                this.columndblRate3 = new global::System.Data.DataColumn("dblRate3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate3);
                this.columndblAmount3 = new global::System.Data.DataColumn("dblAmount3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount3);
                this.columnstrDescription4 = new global::System.Data.DataColumn("strDescription4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription4);
                this.columndblNoHours4 = new global::System.Data.DataColumn("dblNoHours4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours4);
                this.columndblRate4 = new global::System.Data.DataColumn("dblRate4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate4);
                this.columndblAmount4 = new global::System.Data.DataColumn("dblAmount4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount4);
                this.columnstrDescription5 = new global::System.Data.DataColumn("strDescription5", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription5);
                this.columndblNoHours5 = new global::System.Data.DataColumn("dblNoHours5", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours5);
                this.columndblRate5 = new global::System.Data.DataColumn("dblRate5", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate5);
                this.columndblAmount5 = new global::System.Data.DataColumn("dblAmount5", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount5);
                this.columnstrDescription6 = new global::System.Data.DataColumn("strDescription6", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription6);
                this.columndblNoHours6 = new global::System.Data.DataColumn("dblNoHours6", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours6);
                this.columndblRate6 = new global::System.Data.DataColumn("dblRate6", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate6);
                this.columndblAmount6 = new global::System.Data.DataColumn("dblAmount6", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount6);
                this.columnstrDescription7 = new global::System.Data.DataColumn("strDescription7", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription7);
                this.columndblNoHours7 = new global::System.Data.DataColumn("dblNoHours7", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours7);
                this.columndblRate7 = new global::System.Data.DataColumn("dblRate7", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate7);
                this.columndblAmount7 = new global::System.Data.DataColumn("dblAmount7", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount7);
                this.columnstrDescription8 = new global::System.Data.DataColumn("strDescription8", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription8);
                this.columndblNoHours8 = new global::System.Data.DataColumn("dblNoHours8", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours8);
                this.columndblRate8 = new global::System.Data.DataColumn("dblRate8", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate8);
                this.columndblAmount8 = new global::System.Data.DataColumn("dblAmount8", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount8);
                this.columnstrDescription9 = new global::System.Data.DataColumn("strDescription9", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription9);
                this.columndblNoHours9 = new global::System.Data.DataColumn("dblNoHours9", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours9);
                this.columndblRate9 = new global::System.Data.DataColumn("dblRate9", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate9);
                this.columndblAmount9 = new global::System.Data.DataColumn("dblAmount9", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount9);
                this.columnstrDescription10 = new global::System.Data.DataColumn("strDescription10", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription10);
                this.columndblNoHours10 = new global::System.Data.DataColumn("dblNoHours10", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours10);
                this.columndblRate10 = new global::System.Data.DataColumn("dblRate10", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate10);
                this.columndblAmount10 = new global::System.Data.DataColumn("dblAmount10", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount10);
                this.columnstrDescription11 = new global::System.Data.DataColumn("strDescription11", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription11);
                this.columndblNoHours11 = new global::System.Data.DataColumn("dblNoHours11", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours11);
                this.columndblRate11 = new global::System.Data.DataColumn("dblRate11", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate11);
                this.columndblAmount11 = new global::System.Data.DataColumn("dblAmount11", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount11);
                this.columnstrDescription12 = new global::System.Data.DataColumn("strDescription12", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription12);
                this.columndblNoHours12 = new global::System.Data.DataColumn("dblNoHours12", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours12);
                this.columndblRate12 = new global::System.Data.DataColumn("dblRate12", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate12);
                this.columndblAmount12 = new global::System.Data.DataColumn("dblAmount12", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount12);
                this.columnstrDescription13 = new global::System.Data.DataColumn("strDescription13", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription13);
                this.columndblNoHours13 = new global::System.Data.DataColumn("dblNoHours13", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours13);
                this.columndblRate13 = new global::System.Data.DataColumn("dblRate13", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate13);
                this.columndblAmount13 = new global::System.Data.DataColumn("dblAmount13", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount13);
                this.columnstrDescription14 = new global::System.Data.DataColumn("strDescription14", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription14);
                this.columndblNoHours14 = new global::System.Data.DataColumn("dblNoHours14", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours14);
                this.columndblRate14 = new global::System.Data.DataColumn("dblRate14", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate14);
                this.columndblAmount14 = new global::System.Data.DataColumn("dblAmount14", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount14);
                this.columnstrDescription15 = new global::System.Data.DataColumn("strDescription15", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription15);
                this.columndblNoHours15 = new global::System.Data.DataColumn("dblNoHours15", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNoHours15);
                this.columndblRate15 = new global::System.Data.DataColumn("dblRate15", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate15);
                this.columndblAmount15 = new global::System.Data.DataColumn("dblAmount15", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount15);
                this.columndblExpenses = new global::System.Data.DataColumn("dblExpenses", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblExpenses);
                this.columndblNonTaxableAdditions = new global::System.Data.DataColumn("dblNonTaxableAdditions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNonTaxableAdditions);
                this.columnstrNonTaxableAdditionName = new global::System.Data.DataColumn("strNonTaxableAdditionName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNonTaxableAdditionName);
            }

            public tblTempPayslipAdditionsRow NewtblTempPayslipAdditionsRow() { return ((tblTempPayslipAdditionsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempPayslipAdditionsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempPayslipAdditionsRow); }
        }

        public partial class tblTempPayslipAdditionsRow : global::System.Data.DataRow {
            private tblTempPayslipAdditionsDataTable tabletblTempPayslipAdditions;

            internal tblTempPayslipAdditionsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempPayslipAdditions = ((tblTempPayslipAdditionsDataTable)(this.Table)); }

            public int lngPKTempPayslipAdditions {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipAdditions.lngPKTempPayslipAdditionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempPayslipAdditions' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.lngPKTempPayslipAdditionsColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipAdditions.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.lngFKUserColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipAdditions.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.lngFKPayColumn] = value; }
            }

            public int lngPayWM {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipAdditions.lngPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.lngPayWMColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipAdditions.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.lngFKEmployeeColumn] = value; }
            }

            public double dblRemainingAdditions {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRemainingAdditionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRemainingAdditions' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRemainingAdditionsColumn] = value; }
            }

            public string strDescription1 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription1' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription1Column] = value; }
            }

            public double dblNoHours1 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours1' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours1Column] = value; }
            }

            public double dblRate1 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate1' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate1Column] = value; }
            }

            public double dblAmount1 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount1' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount1Column] = value; }
            }

            public string strDescription2 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription2' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription2Column] = value; }
            }

            public double dblNoHours2 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours2' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours2Column] = value; }
            }

            public double dblRate2 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate2' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate2Column] = value; }
            }

            public double dblAmount2 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount2' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount2Column] = value; }
            }

            public string strDescription3 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription3' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription3Column] = value; }
            }

            public double dblNoHours3 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours3' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours3Column] = value; }
            }

            public double dblRate3 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate3' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate3Column] = value; }
            }

            public double dblAmount3 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount3' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount3Column] = value; }
            }

            public string strDescription4 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription4' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription4Column] = value; }
            }

            public double dblNoHours4 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours4' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours4Column] = value; }
            }

            public double dblRate4 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate4' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate4Column] = value; }
            }

            public double dblAmount4 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount4' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount4Column] = value; }
            }

            public string strDescription5 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription5Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription5' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription5Column] = value; }
            }

            public double dblNoHours5 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours5Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours5' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours5Column] = value; }
            }

            public double dblRate5 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate5Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate5' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate5Column] = value; }
            }

            public double dblAmount5 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount5Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount5' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount5Column] = value; }
            }

            public string strDescription6 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription6Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription6' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription6Column] = value; }
            }

            public double dblNoHours6 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours6Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours6' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours6Column] = value; }
            }

            public double dblRate6 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate6Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate6' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate6Column] = value; }
            }

            public double dblAmount6 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount6Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount6' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount6Column] = value; }
            }

            public string strDescription7 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription7Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription7' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription7Column] = value; }
            }

            public double dblNoHours7 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours7Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours7' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours7Column] = value; }
            }

            public double dblRate7 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate7Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate7' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate7Column] = value; }
            }

            public double dblAmount7 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount7Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount7' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount7Column] = value; }
            }

            public string strDescription8 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription8Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription8' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription8Column] = value; }
            }

            public double dblNoHours8 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours8Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours8' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours8Column] = value; }
            }

            public double dblRate8 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate8Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate8' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate8Column] = value; }
            }

            public double dblAmount8 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount8Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount8' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount8Column] = value; }
            }

            public string strDescription9 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription9Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription9' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription9Column] = value; }
            }

            public double dblNoHours9 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours9Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours9' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours9Column] = value; }
            }

            public double dblRate9 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate9Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate9' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate9Column] = value; }
            }

            public double dblAmount9 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount9Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount9' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount9Column] = value; }
            }

            public string strDescription10 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription10Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription10' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription10Column] = value; }
            }

            public double dblNoHours10 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours10Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours10' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours10Column] = value; }
            }

            public double dblRate10 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate10Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate10' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate10Column] = value; }
            }

            public double dblAmount10 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount10Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount10' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount10Column] = value; }
            }

            public string strDescription11 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription11Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription11' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription11Column] = value; }
            }

            public double dblNoHours11 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours11Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours11' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours11Column] = value; }
            }

            public double dblRate11 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate11Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate11' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate11Column] = value; }
            }

            public double dblAmount11 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount11Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount11' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount11Column] = value; }
            }

            public string strDescription12 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription12Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription12' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription12Column] = value; }
            }

            public double dblNoHours12 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours12Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours12' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours12Column] = value; }
            }

            public double dblRate12 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate12Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate12' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate12Column] = value; }
            }

            public double dblAmount12 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount12Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount12' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount12Column] = value; }
            }

            public string strDescription13 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription13Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription13' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription13Column] = value; }
            }

            public double dblNoHours13 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours13Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours13' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours13Column] = value; }
            }

            public double dblRate13 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate13Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate13' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate13Column] = value; }
            }

            public double dblAmount13 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount13Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount13' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount13Column] = value; }
            }

            public string strDescription14 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription14Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription14' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription14Column] = value; }
            }

            public double dblNoHours14 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours14Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours14' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours14Column] = value; }
            }

            public double dblRate14 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate14Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate14' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate14Column] = value; }
            }

            public double dblAmount14 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount14Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount14' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount14Column] = value; }
            }

            public string strDescription15 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strDescription15Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription15' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strDescription15Column] = value; }
            }

            public double dblNoHours15 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNoHours15Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNoHours15' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNoHours15Column] = value; }
            }

            public double dblRate15 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblRate15Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate15' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblRate15Column] = value; }
            }

            public double dblAmount15 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblAmount15Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount15' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblAmount15Column] = value; }
            }

            public double dblExpenses {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblExpensesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblExpenses' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblExpensesColumn] = value; }
            }

            public double dblNonTaxableAdditions {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipAdditions.dblNonTaxableAdditionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNonTaxableAdditions' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.dblNonTaxableAdditionsColumn] = value; }
            }

            public string strNonTaxableAdditionName {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipAdditions.strNonTaxableAdditionNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNonTaxableAdditionName' in table 'tblTempPayslipAdditions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipAdditions.strNonTaxableAdditionNameColumn] = value; }
            }
        }
    }
}
