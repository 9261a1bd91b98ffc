// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPayNI : global::System.Data.DataSet {
        private tblPayNIDataTable tabletblPayNI;

        public dstPayNI() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayNIDataTable tblPayNI { get { return this.tabletblPayNI; } }

        public override global::System.Data.DataSet Clone() {
            dstPayNI cln = ((dstPayNI)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPayNI = ((tblPayNIDataTable)(base.Tables["tblPayNI"]));
            if ((this.tabletblPayNI != null)) {
                this.tabletblPayNI.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPayNI";
            this.tabletblPayNI = new tblPayNIDataTable();
            base.Tables.Add(this.tabletblPayNI);
        }

        public partial class tblPayNIDataTable : global::System.Data.TypedTableBase<tblPayNIRow> {
            private global::System.Data.DataColumn columnlngPKPayNI;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columnlngFKLUNICode;
            private global::System.Data.DataColumn columndblNIErRefund;
            private global::System.Data.DataColumn columndblBFNIEarnings;
            private global::System.Data.DataColumn columndblBFNIGrs;
            private global::System.Data.DataColumn columndblBFUP2LELEarn;
            private global::System.Data.DataColumn columndblBFLEL2ETEarn;
            private global::System.Data.DataColumn columndblBFLEL2EeTEarn;
            private global::System.Data.DataColumn columndblBFEeT2ErTEarn;
            private global::System.Data.DataColumn columndblBFErT2UELEarn;
            private global::System.Data.DataColumn columndblBFET2UELEarn;
            private global::System.Data.DataColumn columndblBFAboveUELEarn;
            private global::System.Data.DataColumn columndblBFNIEE;
            private global::System.Data.DataColumn columndblBFNIER;
            private global::System.Data.DataColumn columndblBFNITotal;
            private global::System.Data.DataColumn columndblBFNIEeRebate;
            private global::System.Data.DataColumn columndblBFNIErRebate;
            private global::System.Data.DataColumn columndblBFCOutEarn;
            private global::System.Data.DataColumn columndblBFCOutContributions;
            private global::System.Data.DataColumn columndblNIEarnings;
            private global::System.Data.DataColumn columndblNIGrs;
            private global::System.Data.DataColumn columndblUP2LELEarn;
            private global::System.Data.DataColumn columndblLEL2ETEarn;
            private global::System.Data.DataColumn columndblLEL2EeTEarn;
            private global::System.Data.DataColumn columndblEeT2ErTEarn;
            private global::System.Data.DataColumn columndblErT2UELEarn;
            private global::System.Data.DataColumn columndblET2UELEarn;
            private global::System.Data.DataColumn columndblAboveUELEarn;
            private global::System.Data.DataColumn columndblNIEE;
            private global::System.Data.DataColumn columndblNIER;
            private global::System.Data.DataColumn columndblNITotal;
            private global::System.Data.DataColumn columndblNIEeRebate;
            private global::System.Data.DataColumn columndblNIErRebate;
            private global::System.Data.DataColumn columndblNIHolAmt;
            private global::System.Data.DataColumn columndblCOutEarn;
            private global::System.Data.DataColumn columndblCOutContributions;
            private global::System.Data.DataColumn columndblNIEeRefund;
            private global::System.Data.DataColumn columnstrNIRefundNICode;
            private global::System.Data.DataColumn columndblBFNIErRefund;
            private global::System.Data.DataColumn columndblBFNIEeRefund;
            private global::System.Data.DataColumn columndblBFET2UAP;
            private global::System.Data.DataColumn columndblBFUAP2UEL;
            private global::System.Data.DataColumn columndblET2UAP;
            private global::System.Data.DataColumn columndblUAP2UEL;
            private global::System.Data.DataColumn columndblLELToSecTEarn;
            private global::System.Data.DataColumn columndblSecTToPriTEarn;
            private global::System.Data.DataColumn columndblPriTToUAPEarn;
            private global::System.Data.DataColumn columndblBFLELToSecTEarn;
            private global::System.Data.DataColumn columndblBFSecTToPriTEarn;
            private global::System.Data.DataColumn columndblBFPriTToUAPEarn;
            private global::System.Data.DataColumn columndblLELToPriTEarn;
            private global::System.Data.DataColumn columndblPriTToSecTEarn;
            private global::System.Data.DataColumn columndblSecTToUAPEarn;
            private global::System.Data.DataColumn columndblBFLELToPriTEarn;
            private global::System.Data.DataColumn columndblBFPriTToSecTEarn;
            private global::System.Data.DataColumn columndblBFSecTToUAPEarn;
            private global::System.Data.DataColumn columndblSecT2UEL;
            private global::System.Data.DataColumn columndblBFSecT2UEL;

            public tblPayNIDataTable() {
                this.TableName = "tblPayNI";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayNIColumn { get { return this.columnlngPKPayNI; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn lngFKLUNICodeColumn { get { return this.columnlngFKLUNICode; } }
            public global::System.Data.DataColumn dblNIErRefundColumn { get { return this.columndblNIErRefund; } }
            public global::System.Data.DataColumn dblBFNIEarningsColumn { get { return this.columndblBFNIEarnings; } }
            public global::System.Data.DataColumn dblBFNIGrsColumn { get { return this.columndblBFNIGrs; } }
            public global::System.Data.DataColumn dblBFUP2LELEarnColumn { get { return this.columndblBFUP2LELEarn; } }
            public global::System.Data.DataColumn dblBFLEL2ETEarnColumn { get { return this.columndblBFLEL2ETEarn; } }
            public global::System.Data.DataColumn dblBFLEL2EeTEarnColumn { get { return this.columndblBFLEL2EeTEarn; } }
            public global::System.Data.DataColumn dblBFEeT2ErTEarnColumn { get { return this.columndblBFEeT2ErTEarn; } }
            public global::System.Data.DataColumn dblBFErT2UELEarnColumn { get { return this.columndblBFErT2UELEarn; } }
            public global::System.Data.DataColumn dblBFET2UELEarnColumn { get { return this.columndblBFET2UELEarn; } }
            public global::System.Data.DataColumn dblBFAboveUELEarnColumn { get { return this.columndblBFAboveUELEarn; } }
            public global::System.Data.DataColumn dblBFNIEEColumn { get { return this.columndblBFNIEE; } }
            public global::System.Data.DataColumn dblBFNIERColumn { get { return this.columndblBFNIER; } }
            public global::System.Data.DataColumn dblBFNITotalColumn { get { return this.columndblBFNITotal; } }
            public global::System.Data.DataColumn dblBFNIEeRebateColumn { get { return this.columndblBFNIEeRebate; } }
            public global::System.Data.DataColumn dblBFNIErRebateColumn { get { return this.columndblBFNIErRebate; } }
            public global::System.Data.DataColumn dblBFCOutEarnColumn { get { return this.columndblBFCOutEarn; } }
            public global::System.Data.DataColumn dblBFCOutContributionsColumn { get { return this.columndblBFCOutContributions; } }
            public global::System.Data.DataColumn dblNIEarningsColumn { get { return this.columndblNIEarnings; } }
            public global::System.Data.DataColumn dblNIGrsColumn { get { return this.columndblNIGrs; } }
            public global::System.Data.DataColumn dblUP2LELEarnColumn { get { return this.columndblUP2LELEarn; } }
            public global::System.Data.DataColumn dblLEL2ETEarnColumn { get { return this.columndblLEL2ETEarn; } }
            public global::System.Data.DataColumn dblLEL2EeTEarnColumn { get { return this.columndblLEL2EeTEarn; } }
            public global::System.Data.DataColumn dblEeT2ErTEarnColumn { get { return this.columndblEeT2ErTEarn; } }
            public global::System.Data.DataColumn dblErT2UELEarnColumn { get { return this.columndblErT2UELEarn; } }
            public global::System.Data.DataColumn dblET2UELEarnColumn { get { return this.columndblET2UELEarn; } }
            public global::System.Data.DataColumn dblAboveUELEarnColumn { get { return this.columndblAboveUELEarn; } }
            public global::System.Data.DataColumn dblNIEEColumn { get { return this.columndblNIEE; } }
            public global::System.Data.DataColumn dblNIERColumn { get { return this.columndblNIER; } }
            public global::System.Data.DataColumn dblNITotalColumn { get { return this.columndblNITotal; } }
            public global::System.Data.DataColumn dblNIEeRebateColumn { get { return this.columndblNIEeRebate; } }
            public global::System.Data.DataColumn dblNIErRebateColumn { get { return this.columndblNIErRebate; } }
            public global::System.Data.DataColumn dblNIHolAmtColumn { get { return this.columndblNIHolAmt; } }
            public global::System.Data.DataColumn dblCOutEarnColumn { get { return this.columndblCOutEarn; } }
            public global::System.Data.DataColumn dblCOutContributionsColumn { get { return this.columndblCOutContributions; } }
            public global::System.Data.DataColumn dblNIEeRefundColumn { get { return this.columndblNIEeRefund; } }
            public global::System.Data.DataColumn strNIRefundNICodeColumn { get { return this.columnstrNIRefundNICode; } }
            public global::System.Data.DataColumn dblBFNIErRefundColumn { get { return this.columndblBFNIErRefund; } }
            public global::System.Data.DataColumn dblBFNIEeRefundColumn { get { return this.columndblBFNIEeRefund; } }
            public global::System.Data.DataColumn dblBFET2UAPColumn { get { return this.columndblBFET2UAP; } }
            public global::System.Data.DataColumn dblBFUAP2UELColumn { get { return this.columndblBFUAP2UEL; } }
            public global::System.Data.DataColumn dblET2UAPColumn { get { return this.columndblET2UAP; } }
            public global::System.Data.DataColumn dblUAP2UELColumn { get { return this.columndblUAP2UEL; } }
            public global::System.Data.DataColumn dblLELToSecTEarnColumn { get { return this.columndblLELToSecTEarn; } }
            public global::System.Data.DataColumn dblSecTToPriTEarnColumn { get { return this.columndblSecTToPriTEarn; } }
            public global::System.Data.DataColumn dblPriTToUAPEarnColumn { get { return this.columndblPriTToUAPEarn; } }
            public global::System.Data.DataColumn dblBFLELToSecTEarnColumn { get { return this.columndblBFLELToSecTEarn; } }
            public global::System.Data.DataColumn dblBFSecTToPriTEarnColumn { get { return this.columndblBFSecTToPriTEarn; } }
            public global::System.Data.DataColumn dblBFPriTToUAPEarnColumn { get { return this.columndblBFPriTToUAPEarn; } }
            public global::System.Data.DataColumn dblLELToPriTEarnColumn { get { return this.columndblLELToPriTEarn; } }
            public global::System.Data.DataColumn dblPriTToSecTEarnColumn { get { return this.columndblPriTToSecTEarn; } }
            public global::System.Data.DataColumn dblSecTToUAPEarnColumn { get { return this.columndblSecTToUAPEarn; } }
            public global::System.Data.DataColumn dblBFLELToPriTEarnColumn { get { return this.columndblBFLELToPriTEarn; } }
            public global::System.Data.DataColumn dblBFPriTToSecTEarnColumn { get { return this.columndblBFPriTToSecTEarn; } }
            public global::System.Data.DataColumn dblBFSecTToUAPEarnColumn { get { return this.columndblBFSecTToUAPEarn; } }
            public global::System.Data.DataColumn dblSecT2UELColumn { get { return this.columndblSecT2UEL; } }
            public global::System.Data.DataColumn dblBFSecT2UELColumn { get { return this.columndblBFSecT2UEL; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayNIRow this[int index] { get { return ((tblPayNIRow)(this.Rows[index])); } }

            public void AddtblPayNIRow(tblPayNIRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayNIDataTable cln = ((tblPayNIDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayNIDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayNI = base.Columns["lngPKPayNI"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columnlngFKLUNICode = base.Columns["lngFKLUNICode"];
                this.columndblNIErRefund = base.Columns["dblNIErRefund"];
                this.columndblBFNIEarnings = base.Columns["dblBFNIEarnings"];
                this.columndblBFNIGrs = base.Columns["dblBFNIGrs"];
                this.columndblBFUP2LELEarn = base.Columns["dblBFUP2LELEarn"];
                this.columndblBFLEL2ETEarn = base.Columns["dblBFLEL2ETEarn"];
                this.columndblBFLEL2EeTEarn = base.Columns["dblBFLEL2EeTEarn"];
                this.columndblBFEeT2ErTEarn = base.Columns["dblBFEeT2ErTEarn"];
                this.columndblBFErT2UELEarn = base.Columns["dblBFErT2UELEarn"];
                this.columndblBFET2UELEarn = base.Columns["dblBFET2UELEarn"];
                this.columndblBFAboveUELEarn = base.Columns["dblBFAboveUELEarn"];
                this.columndblBFNIEE = base.Columns["dblBFNIEE"];
                this.columndblBFNIER = base.Columns["dblBFNIER"];
                this.columndblBFNITotal = base.Columns["dblBFNITotal"];
                this.columndblBFNIEeRebate = base.Columns["dblBFNIEeRebate"];
                this.columndblBFNIErRebate = base.Columns["dblBFNIErRebate"];
                this.columndblBFCOutEarn = base.Columns["dblBFCOutEarn"];
                this.columndblBFCOutContributions = base.Columns["dblBFCOutContributions"];
                this.columndblNIEarnings = base.Columns["dblNIEarnings"];
                this.columndblNIGrs = base.Columns["dblNIGrs"];
                this.columndblUP2LELEarn = base.Columns["dblUP2LELEarn"];
                this.columndblLEL2ETEarn = base.Columns["dblLEL2ETEarn"];
                this.columndblLEL2EeTEarn = base.Columns["dblLEL2EeTEarn"];
                this.columndblEeT2ErTEarn = base.Columns["dblEeT2ErTEarn"];
                this.columndblErT2UELEarn = base.Columns["dblErT2UELEarn"];
                this.columndblET2UELEarn = base.Columns["dblET2UELEarn"];
                this.columndblAboveUELEarn = base.Columns["dblAboveUELEarn"];
                this.columndblNIEE = base.Columns["dblNIEE"];
                this.columndblNIER = base.Columns["dblNIER"];
                this.columndblNITotal = base.Columns["dblNITotal"];
                this.columndblNIEeRebate = base.Columns["dblNIEeRebate"];
                this.columndblNIErRebate = base.Columns["dblNIErRebate"];
                this.columndblNIHolAmt = base.Columns["dblNIHolAmt"];
                this.columndblCOutEarn = base.Columns["dblCOutEarn"];
                this.columndblCOutContributions = base.Columns["dblCOutContributions"];
                this.columndblNIEeRefund = base.Columns["dblNIEeRefund"];
                this.columnstrNIRefundNICode = base.Columns["strNIRefundNICode"];
                this.columndblBFNIErRefund = base.Columns["dblBFNIErRefund"];
                this.columndblBFNIEeRefund = base.Columns["dblBFNIEeRefund"];
                this.columndblBFET2UAP = base.Columns["dblBFET2UAP"];
                this.columndblBFUAP2UEL = base.Columns["dblBFUAP2UEL"];
                this.columndblET2UAP = base.Columns["dblET2UAP"];
                this.columndblUAP2UEL = base.Columns["dblUAP2UEL"];
                this.columndblLELToSecTEarn = base.Columns["dblLELToSecTEarn"];
                this.columndblSecTToPriTEarn = base.Columns["dblSecTToPriTEarn"];
                this.columndblPriTToUAPEarn = base.Columns["dblPriTToUAPEarn"];
                this.columndblBFLELToSecTEarn = base.Columns["dblBFLELToSecTEarn"];
                this.columndblBFSecTToPriTEarn = base.Columns["dblBFSecTToPriTEarn"];
                this.columndblBFPriTToUAPEarn = base.Columns["dblBFPriTToUAPEarn"];
                this.columndblLELToPriTEarn = base.Columns["dblLELToPriTEarn"];
                this.columndblPriTToSecTEarn = base.Columns["dblPriTToSecTEarn"];
                this.columndblSecTToUAPEarn = base.Columns["dblSecTToUAPEarn"];
                this.columndblBFLELToPriTEarn = base.Columns["dblBFLELToPriTEarn"];
                this.columndblBFPriTToSecTEarn = base.Columns["dblBFPriTToSecTEarn"];
                this.columndblBFSecTToUAPEarn = base.Columns["dblBFSecTToUAPEarn"];
                this.columndblSecT2UEL = base.Columns["dblSecT2UEL"];
                this.columndblBFSecT2UEL = base.Columns["dblBFSecT2UEL"];
            }

            private void InitClass() {
                this.columnlngPKPayNI = new global::System.Data.DataColumn("lngPKPayNI", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayNI);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columnlngFKLUNICode = new global::System.Data.DataColumn("lngFKLUNICode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUNICode);
                this.columndblNIErRefund = new global::System.Data.DataColumn("dblNIErRefund", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIErRefund);
                this.columndblBFNIEarnings = new global::System.Data.DataColumn("dblBFNIEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFNIEarnings);
                this.columndblBFNIGrs = new global::System.Data.DataColumn("dblBFNIGrs", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFNIGrs);
                this.columndblBFUP2LELEarn = new global::System.Data.DataColumn("dblBFUP2LELEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFUP2LELEarn);
                this.columndblBFLEL2ETEarn = new global::System.Data.DataColumn("dblBFLEL2ETEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLEL2ETEarn);
                this.columndblBFLEL2EeTEarn = new global::System.Data.DataColumn("dblBFLEL2EeTEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLEL2EeTEarn);
                this.columndblBFEeT2ErTEarn = new global::System.Data.DataColumn("dblBFEeT2ErTEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFEeT2ErTEarn);
                this.columndblBFErT2UELEarn = new global::System.Data.DataColumn("dblBFErT2UELEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFErT2UELEarn);
                this.columndblBFET2UELEarn = new global::System.Data.DataColumn("dblBFET2UELEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFET2UELEarn);
                this.columndblBFAboveUELEarn = new global::System.Data.DataColumn("dblBFAboveUELEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFAboveUELEarn);
                this.columndblBFNIEE = new global::System.Data.DataColumn("dblBFNIEE", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFNIEE);
                this.columndblBFNIER = new global::System.Data.DataColumn("dblBFNIER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFNIER);
                this.columndblBFNITotal = new global::System.Data.DataColumn("dblBFNITotal", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFNITotal);
                this.columndblBFNIEeRebate = new global::System.Data.DataColumn("dblBFNIEeRebate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFNIEeRebate);
                this.columndblBFNIErRebate = new global::System.Data.DataColumn("dblBFNIErRebate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFNIErRebate);
                this.columndblBFCOutEarn = new global::System.Data.DataColumn("dblBFCOutEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFCOutEarn);
                this.columndblBFCOutContributions = new global::System.Data.DataColumn("dblBFCOutContributions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFCOutContributions);
                this.columndblNIEarnings = new global::System.Data.DataColumn("dblNIEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEarnings);
                this.columndblNIGrs = new global::System.Data.DataColumn("dblNIGrs", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIGrs);
                this.columndblUP2LELEarn = new global::System.Data.DataColumn("dblUP2LELEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblUP2LELEarn);
                this.columndblLEL2ETEarn = new global::System.Data.DataColumn("dblLEL2ETEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLEL2ETEarn);
                this.columndblLEL2EeTEarn = new global::System.Data.DataColumn("dblLEL2EeTEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLEL2EeTEarn);
                this.columndblEeT2ErTEarn = new global::System.Data.DataColumn("dblEeT2ErTEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEeT2ErTEarn);
                this.columndblErT2UELEarn = new global::System.Data.DataColumn("dblErT2UELEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblErT2UELEarn);
                this.columndblET2UELEarn = new global::System.Data.DataColumn("dblET2UELEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblET2UELEarn);
                this.columndblAboveUELEarn = new global::System.Data.DataColumn("dblAboveUELEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAboveUELEarn);
                this.columndblNIEE = new global::System.Data.DataColumn("dblNIEE", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEE);
                this.columndblNIER = new global::System.Data.DataColumn("dblNIER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIER);
                this.columndblNITotal = new global::System.Data.DataColumn("dblNITotal", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNITotal);
                this.columndblNIEeRebate = new global::System.Data.DataColumn("dblNIEeRebate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEeRebate);
                this.columndblNIErRebate = new global::System.Data.DataColumn("dblNIErRebate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIErRebate);
                this.columndblNIHolAmt = new global::System.Data.DataColumn("dblNIHolAmt", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIHolAmt);
                this.columndblCOutEarn = new global::System.Data.DataColumn("dblCOutEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCOutEarn);
                this.columndblCOutContributions = new global::System.Data.DataColumn("dblCOutContributions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCOutContributions);
                this.columndblNIEeRefund = new global::System.Data.DataColumn("dblNIEeRefund", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEeRefund);
                this.columnstrNIRefundNICode = new global::System.Data.DataColumn("strNIRefundNICode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNIRefundNICode);
                this.columndblBFNIErRefund = new global::System.Data.DataColumn("dblBFNIErRefund", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFNIErRefund);
                this.columndblBFNIEeRefund = new global::System.Data.DataColumn("dblBFNIEeRefund", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFNIEeRefund);
                this.columndblBFET2UAP = new global::System.Data.DataColumn("dblBFET2UAP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFET2UAP);
                this.columndblBFUAP2UEL = new global::System.Data.DataColumn("dblBFUAP2UEL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFUAP2UEL);
                this.columndblET2UAP = new global::System.Data.DataColumn("dblET2UAP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblET2UAP);
                this.columndblUAP2UEL = new global::System.Data.DataColumn("dblUAP2UEL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblUAP2UEL);
                this.columndblLELToSecTEarn = new global::System.Data.DataColumn("dblLELToSecTEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELToSecTEarn);
                this.columndblSecTToPriTEarn = new global::System.Data.DataColumn("dblSecTToPriTEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTToPriTEarn);
                this.columndblPriTToUAPEarn = new global::System.Data.DataColumn("dblPriTToUAPEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTToUAPEarn);
                this.columndblBFLELToSecTEarn = new global::System.Data.DataColumn("dblBFLELToSecTEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLELToSecTEarn);
                this.columndblBFSecTToPriTEarn = new global::System.Data.DataColumn("dblBFSecTToPriTEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFSecTToPriTEarn);
                this.columndblBFPriTToUAPEarn = new global::System.Data.DataColumn("dblBFPriTToUAPEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFPriTToUAPEarn);
                this.columndblLELToPriTEarn = new global::System.Data.DataColumn("dblLELToPriTEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELToPriTEarn);
                this.columndblPriTToSecTEarn = new global::System.Data.DataColumn("dblPriTToSecTEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTToSecTEarn);
                this.columndblSecTToUAPEarn = new global::System.Data.DataColumn("dblSecTToUAPEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTToUAPEarn);
                this.columndblBFLELToPriTEarn = new global::System.Data.DataColumn("dblBFLELToPriTEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLELToPriTEarn);
                this.columndblBFPriTToSecTEarn = new global::System.Data.DataColumn("dblBFPriTToSecTEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFPriTToSecTEarn);
                this.columndblBFSecTToUAPEarn = new global::System.Data.DataColumn("dblBFSecTToUAPEarn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFSecTToUAPEarn);
                this.columndblSecT2UEL = new global::System.Data.DataColumn("dblSecT2UEL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecT2UEL);
                this.columndblBFSecT2UEL = new global::System.Data.DataColumn("dblBFSecT2UEL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFSecT2UEL);
            }

            public tblPayNIRow NewtblPayNIRow() { return ((tblPayNIRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayNIRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayNIRow); }
        }

        public partial class tblPayNIRow : global::System.Data.DataRow {
            private tblPayNIDataTable tabletblPayNI;

            internal tblPayNIRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPayNI = ((tblPayNIDataTable)(this.Table)); }

            public int lngPKPayNI {
                get {
                    try { return ((int)(this[this.tabletblPayNI.lngPKPayNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayNI' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.lngPKPayNIColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPayNI.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.lngFKPayColumn] = value; }
            }

            public int lngFKLUNICode {
                get {
                    try { return ((int)(this[this.tabletblPayNI.lngFKLUNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUNICode' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.lngFKLUNICodeColumn] = value; }
            }

            public double dblNIErRefund {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblNIErRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIErRefund' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblNIErRefundColumn] = value; }
            }

            public double dblBFNIEarnings {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFNIEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNIEarnings' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFNIEarningsColumn] = value; }
            }

            public double dblBFNIGrs {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFNIGrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNIGrs' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFNIGrsColumn] = value; }
            }

            public double dblBFUP2LELEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFUP2LELEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFUP2LELEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFUP2LELEarnColumn] = value; }
            }

            public double dblBFLEL2ETEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFLEL2ETEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLEL2ETEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFLEL2ETEarnColumn] = value; }
            }

            public double dblBFLEL2EeTEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFLEL2EeTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLEL2EeTEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFLEL2EeTEarnColumn] = value; }
            }

            public double dblBFEeT2ErTEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFEeT2ErTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFEeT2ErTEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFEeT2ErTEarnColumn] = value; }
            }

            public double dblBFErT2UELEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFErT2UELEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFErT2UELEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFErT2UELEarnColumn] = value; }
            }

            public double dblBFET2UELEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFET2UELEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFET2UELEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFET2UELEarnColumn] = value; }
            }

            public double dblBFAboveUELEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFAboveUELEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFAboveUELEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFAboveUELEarnColumn] = value; }
            }

            public double dblBFNIEE {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFNIEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNIEE' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFNIEEColumn] = value; }
            }

            public double dblBFNIER {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFNIERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNIER' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFNIERColumn] = value; }
            }

            public double dblBFNITotal {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFNITotalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNITotal' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFNITotalColumn] = value; }
            }

            public double dblBFNIEeRebate {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFNIEeRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNIEeRebate' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFNIEeRebateColumn] = value; }
            }

            public double dblBFNIErRebate {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFNIErRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNIErRebate' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFNIErRebateColumn] = value; }
            }

            public double dblBFCOutEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFCOutEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFCOutEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFCOutEarnColumn] = value; }
            }

            public double dblBFCOutContributions {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFCOutContributionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFCOutContributions' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFCOutContributionsColumn] = value; }
            }

            public double dblNIEarnings {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblNIEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEarnings' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblNIEarningsColumn] = value; }
            }

            public double dblNIGrs {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblNIGrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIGrs' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblNIGrsColumn] = value; }
            }

            public double dblUP2LELEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblUP2LELEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblUP2LELEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblUP2LELEarnColumn] = value; }
            }

            public double dblLEL2ETEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblLEL2ETEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLEL2ETEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblLEL2ETEarnColumn] = value; }
            }

            public double dblLEL2EeTEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblLEL2EeTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLEL2EeTEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblLEL2EeTEarnColumn] = value; }
            }

            public double dblEeT2ErTEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblEeT2ErTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEeT2ErTEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblEeT2ErTEarnColumn] = value; }
            }

            public double dblErT2UELEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblErT2UELEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErT2UELEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblErT2UELEarnColumn] = value; }
            }

            public double dblET2UELEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblET2UELEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblET2UELEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblET2UELEarnColumn] = value; }
            }

            public double dblAboveUELEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblAboveUELEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAboveUELEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblAboveUELEarnColumn] = value; }
            }

            public double dblNIEE {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblNIEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEE' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblNIEEColumn] = value; }
            }

            public double dblNIER {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblNIERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIER' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblNIERColumn] = value; }
            }

            public double dblNITotal {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblNITotalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNITotal' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblNITotalColumn] = value; }
            }

            public double dblNIEeRebate {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblNIEeRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEeRebate' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblNIEeRebateColumn] = value; }
            }

            public double dblNIErRebate {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblNIErRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIErRebate' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblNIErRebateColumn] = value; }
            }

            public double dblNIHolAmt {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblNIHolAmtColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIHolAmt' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblNIHolAmtColumn] = value; }
            }

            public double dblCOutEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblCOutEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCOutEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblCOutEarnColumn] = value; }
            }

            public double dblCOutContributions {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblCOutContributionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCOutContributions' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblCOutContributionsColumn] = value; }
            }

            public double dblNIEeRefund {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblNIEeRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEeRefund' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblNIEeRefundColumn] = value; }
            }

            public string strNIRefundNICode {
                get {
                    try { return ((string)(this[this.tabletblPayNI.strNIRefundNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNIRefundNICode' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.strNIRefundNICodeColumn] = value; }
            }

            public double dblBFNIErRefund {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFNIErRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNIErRefund' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFNIErRefundColumn] = value; }
            }

            public double dblBFNIEeRefund {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFNIEeRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFNIEeRefund' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFNIEeRefundColumn] = value; }
            }

            public double dblBFET2UAP {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFET2UAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFET2UAP' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFET2UAPColumn] = value; }
            }

            public double dblBFUAP2UEL {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFUAP2UELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFUAP2UEL' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFUAP2UELColumn] = value; }
            }

            public double dblET2UAP {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblET2UAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblET2UAP' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblET2UAPColumn] = value; }
            }

            public double dblUAP2UEL {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblUAP2UELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblUAP2UEL' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblUAP2UELColumn] = value; }
            }

            public double dblLELToSecTEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblLELToSecTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELToSecTEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblLELToSecTEarnColumn] = value; }
            }

            public double dblSecTToPriTEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblSecTToPriTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTToPriTEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblSecTToPriTEarnColumn] = value; }
            }

            public double dblPriTToUAPEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblPriTToUAPEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTToUAPEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblPriTToUAPEarnColumn] = value; }
            }

            public double dblBFLELToSecTEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFLELToSecTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLELToSecTEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFLELToSecTEarnColumn] = value; }
            }

            public double dblBFSecTToPriTEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFSecTToPriTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSecTToPriTEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFSecTToPriTEarnColumn] = value; }
            }

            public double dblBFPriTToUAPEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFPriTToUAPEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFPriTToUAPEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFPriTToUAPEarnColumn] = value; }
            }

            public double dblLELToPriTEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblLELToPriTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELToPriTEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblLELToPriTEarnColumn] = value; }
            }

            public double dblPriTToSecTEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblPriTToSecTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTToSecTEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblPriTToSecTEarnColumn] = value; }
            }

            public double dblSecTToUAPEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblSecTToUAPEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTToUAPEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblSecTToUAPEarnColumn] = value; }
            }

            public double dblBFLELToPriTEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFLELToPriTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLELToPriTEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFLELToPriTEarnColumn] = value; }
            }

            public double dblBFPriTToSecTEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFPriTToSecTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFPriTToSecTEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFPriTToSecTEarnColumn] = value; }
            }

            public double dblBFSecTToUAPEarn {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFSecTToUAPEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSecTToUAPEarn' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFSecTToUAPEarnColumn] = value; }
            }

            public double dblSecT2UEL {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblSecT2UELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecT2UEL' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblSecT2UELColumn] = value; }
            }

            public double dblBFSecT2UEL {
                get {
                    try { return ((double)(this[this.tabletblPayNI.dblBFSecT2UELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSecT2UEL' in table 'tblPayNI' is DBNull.", e); }
                }
                set { this[this.tabletblPayNI.dblBFSecT2UELColumn] = value; }
            }
        }
    }
}
