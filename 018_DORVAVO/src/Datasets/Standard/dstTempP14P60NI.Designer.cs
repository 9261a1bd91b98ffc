namespace DORVAVO.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempP14P60NI : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempP14P60NIDataTable : global::System.Data.TypedTableBase<tblTempP14P60NIRow> {
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                this.columnlngPKTempP14P60NI = new global::System.Data.DataColumn("lngPKTempP14P60NI", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempP14P60NI);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnblnQPayMode = new global::System.Data.DataColumn("blnQPayMode", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnQPayMode);
                this.columnstrNICode1 = new global::System.Data.DataColumn("strNICode1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNICode1);
                this.columndblSumOfdblUP2LELEarn1 = new global::System.Data.DataColumn("dblSumOfdblUP2LELEarn1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblUP2LELEarn1);
                this.columndblSumOfdblLEL2ETEarn1 = new global::System.Data.DataColumn("dblSumOfdblLEL2ETEarn1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblLEL2ETEarn1);
                this.columndblSumOfdblET2UAPEarn1 = new global::System.Data.DataColumn("dblSumOfdblET2UAPEarn1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblET2UAPEarn1);
                this.columndblSumOfdblUAP2UELEarn1 = new global::System.Data.DataColumn("dblSumOfdblUAP2UELEarn1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblUAP2UELEarn1);
                this.columndblSumOfdblNIEE1 = new global::System.Data.DataColumn("dblSumOfdblNIEE1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIEE1);
                this.columndblSumOfdblNIER1 = new global::System.Data.DataColumn("dblSumOfdblNIER1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIER1);
                this.columndblSumOfdblNIEeRebate1 = new global::System.Data.DataColumn("dblSumOfdblNIEeRebate1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIEeRebate1);
                this.columndblSumOfdblNIErRebate1 = new global::System.Data.DataColumn("dblSumOfdblNIErRebate1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIErRebate1);
                this.columndblSumOfdblNIEeRefund1 = new global::System.Data.DataColumn("dblSumOfdblNIEeRefund1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIEeRefund1);
                this.columndblSumOfdblNIErRefund1 = new global::System.Data.DataColumn("dblSumOfdblNIErRefund1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIErRefund1);
                this.columnstrSCONCOMP1 = new global::System.Data.DataColumn("strSCONCOMP1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCONCOMP1);
                this.columnstrSCONCOMPSuffix1 = new global::System.Data.DataColumn("strSCONCOMPSuffix1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCONCOMPSuffix1);
                this.columnlngECONSCONSelection1 = new global::System.Data.DataColumn("lngECONSCONSelection1", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngECONSCONSelection1);
                this.columnstrNICode2 = new global::System.Data.DataColumn("strNICode2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNICode2);
                this.columndblSumOfdblUP2LELEarn2 = new global::System.Data.DataColumn("dblSumOfdblUP2LELEarn2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblUP2LELEarn2);
                this.columndblSumOfdblLEL2ETEarn2 = new global::System.Data.DataColumn("dblSumOfdblLEL2ETEarn2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblLEL2ETEarn2);
                this.columndblSumOfdblET2UAPEarn2 = new global::System.Data.DataColumn("dblSumOfdblET2UAPEarn2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblET2UAPEarn2);
                this.columndblSumOfdblUAP2UELEarn2 = new global::System.Data.DataColumn("dblSumOfdblUAP2UELEarn2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblUAP2UELEarn2);
                this.columndblSumOfdblNIEE2 = new global::System.Data.DataColumn("dblSumOfdblNIEE2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIEE2);
                this.columndblSumOfdblNIER2 = new global::System.Data.DataColumn("dblSumOfdblNIER2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIER2);
                this.columndblSumOfdblNIEeRebate2 = new global::System.Data.DataColumn("dblSumOfdblNIEeRebate2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIEeRebate2);
                this.columndblSumOfdblNIErRebate2 = new global::System.Data.DataColumn("dblSumOfdblNIErRebate2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIErRebate2);
                this.columndblSumOfdblNIEeRefund2 = new global::System.Data.DataColumn("dblSumOfdblNIEeRefund2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIEeRefund2);
                this.columndblSumOfdblNIErRefund2 = new global::System.Data.DataColumn("dblSumOfdblNIErRefund2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIErRefund2);
                this.columnstrSCONCOMP2 = new global::System.Data.DataColumn("strSCONCOMP2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCONCOMP2);
                this.columnstrSCONCOMPSuffix2 = new global::System.Data.DataColumn("strSCONCOMPSuffix2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCONCOMPSuffix2);
                this.columnlngECONSCONSelection2 = new global::System.Data.DataColumn("lngECONSCONSelection2", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngECONSCONSelection2);
                this.columnstrNICode3 = new global::System.Data.DataColumn("strNICode3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNICode3);
                this.columndblSumOfdblUP2LELEarn3 = new global::System.Data.DataColumn("dblSumOfdblUP2LELEarn3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblUP2LELEarn3);
                this.columndblSumOfdblLEL2ETEarn3 = new global::System.Data.DataColumn("dblSumOfdblLEL2ETEarn3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblLEL2ETEarn3);
                this.columndblSumOfdblET2UAPEarn3 = new global::System.Data.DataColumn("dblSumOfdblET2UAPEarn3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblET2UAPEarn3);
                this.columndblSumOfdblUAP2UELEarn3 = new global::System.Data.DataColumn("dblSumOfdblUAP2UELEarn3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblUAP2UELEarn3);
                this.columndblSumOfdblNIEE3 = new global::System.Data.DataColumn("dblSumOfdblNIEE3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIEE3);
                this.columndblSumOfdblNIER3 = new global::System.Data.DataColumn("dblSumOfdblNIER3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIER3);
                this.columndblSumOfdblNIEeRebate3 = new global::System.Data.DataColumn("dblSumOfdblNIEeRebate3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIEeRebate3);
                this.columndblSumOfdblNIErRebate3 = new global::System.Data.DataColumn("dblSumOfdblNIErRebate3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIErRebate3);
                this.columndblSumOfdblNIEeRefund3 = new global::System.Data.DataColumn("dblSumOfdblNIEeRefund3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIEeRefund3);
                this.columndblSumOfdblNIErRefund3 = new global::System.Data.DataColumn("dblSumOfdblNIErRefund3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIErRefund3);
                this.columnstrSCONCOMP3 = new global::System.Data.DataColumn("strSCONCOMP3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCONCOMP3);
                this.columnstrSCONCOMPSuffix3 = new global::System.Data.DataColumn("strSCONCOMPSuffix3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCONCOMPSuffix3);
                this.columnlngECONSCONSelection3 = new global::System.Data.DataColumn("lngECONSCONSelection3", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngECONSCONSelection3);
                this.columnstrNICode4 = new global::System.Data.DataColumn("strNICode4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNICode4);
                this.columndblSumOfdblUP2LELEarn4 = new global::System.Data.DataColumn("dblSumOfdblUP2LELEarn4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblUP2LELEarn4);
                this.columndblSumOfdblLEL2ETEarn4 = new global::System.Data.DataColumn("dblSumOfdblLEL2ETEarn4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblLEL2ETEarn4);
                this.columndblSumOfdblET2UAPEarn4 = new global::System.Data.DataColumn("dblSumOfdblET2UAPEarn4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblET2UAPEarn4);
                this.columndblSumOfdblUAP2UELEarn4 = new global::System.Data.DataColumn("dblSumOfdblUAP2UELEarn4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblUAP2UELEarn4);
                this.columndblSumOfdblNIEE4 = new global::System.Data.DataColumn("dblSumOfdblNIEE4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIEE4);
                this.columndblSumOfdblNIER4 = new global::System.Data.DataColumn("dblSumOfdblNIER4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIER4);
                this.columndblSumOfdblNIEeRebate4 = new global::System.Data.DataColumn("dblSumOfdblNIEeRebate4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIEeRebate4);
                this.columndblSumOfdblNIErRebate4 = new global::System.Data.DataColumn("dblSumOfdblNIErRebate4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIErRebate4);
                this.columndblSumOfdblNIEeRefund4 = new global::System.Data.DataColumn("dblSumOfdblNIEeRefund4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIEeRefund4);
                this.columndblSumOfdblNIErRefund4 = new global::System.Data.DataColumn("dblSumOfdblNIErRefund4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumOfdblNIErRefund4);
                this.columnstrSCONCOMP4 = new global::System.Data.DataColumn("strSCONCOMP4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCONCOMP4);
                this.columnstrSCONCOMPSuffix4 = new global::System.Data.DataColumn("strSCONCOMPSuffix4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCONCOMPSuffix4);
                this.columnlngECONSCONSelection4 = new global::System.Data.DataColumn("lngECONSCONSelection4", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngECONSCONSelection4);
                this.columndblLELtoSecTearn1 = new global::System.Data.DataColumn("dblLELtoSecTearn1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELtoSecTearn1);
                this.columndblSecTtoPriTEarn1 = new global::System.Data.DataColumn("dblSecTtoPriTEarn1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTtoPriTEarn1);
                this.columndblPriTtoUAPEarn1 = new global::System.Data.DataColumn("dblPriTtoUAPEarn1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTtoUAPEarn1);
                this.columndblLELtoSecTearn2 = new global::System.Data.DataColumn("dblLELtoSecTearn2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELtoSecTearn2);
                this.columndblSecTtoPriTEarn2 = new global::System.Data.DataColumn("dblSecTtoPriTEarn2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTtoPriTEarn2);
                this.columndblPriTtoUAPEarn2 = new global::System.Data.DataColumn("dblPriTtoUAPEarn2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTtoUAPEarn2);
                this.columndblLELtoSecTearn3 = new global::System.Data.DataColumn("dblLELtoSecTearn3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELtoSecTearn3);
                this.columndblSecTtoPriTEarn3 = new global::System.Data.DataColumn("dblSecTtoPriTEarn3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTtoPriTEarn3);
                this.columndblPriTtoUAPEarn3 = new global::System.Data.DataColumn("dblPriTtoUAPEarn3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTtoUAPEarn3);
                this.columndblLELtoSecTearn4 = new global::System.Data.DataColumn("dblLELtoSecTearn4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELtoSecTearn4);
                this.columndblSecTtoPriTEarn4 = new global::System.Data.DataColumn("dblSecTtoPriTEarn4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTtoPriTEarn4);
                this.columndblPriTtoUAPEarn4 = new global::System.Data.DataColumn("dblPriTtoUAPEarn4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTtoUAPEarn4);
                this.columndblLELtoPriTearn1 = new global::System.Data.DataColumn("dblLELtoPriTearn1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELtoPriTearn1);
                this.columndblPriTtoSecTEarn1 = new global::System.Data.DataColumn("dblPriTtoSecTEarn1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTtoSecTEarn1);
                this.columndblSecTtoUAPEarn1 = new global::System.Data.DataColumn("dblSecTtoUAPEarn1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTtoUAPEarn1);
                this.columndblLELtoPriTearn2 = new global::System.Data.DataColumn("dblLELtoPriTearn2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELtoPriTearn2);
                this.columndblPriTtoSecTEarn2 = new global::System.Data.DataColumn("dblPriTtoSecTEarn2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTtoSecTEarn2);
                this.columndblSecTtoUAPEarn2 = new global::System.Data.DataColumn("dblSecTtoUAPEarn2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTtoUAPEarn2);
                this.columndblLELtoPriTearn3 = new global::System.Data.DataColumn("dblLELtoPriTearn3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELtoPriTearn3);
                this.columndblPriTtoSecTEarn3 = new global::System.Data.DataColumn("dblPriTtoSecTEarn3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTtoSecTEarn3);
                this.columndblSecTtoUAPEarn3 = new global::System.Data.DataColumn("dblSecTtoUAPEarn3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTtoUAPEarn3);
                this.columndblLELtoPriTearn4 = new global::System.Data.DataColumn("dblLELtoPriTearn4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELtoPriTearn4);
                this.columndblPriTtoSecTEarn4 = new global::System.Data.DataColumn("dblPriTtoSecTEarn4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTtoSecTEarn4);
                this.columndblSecTtoUAPEarn4 = new global::System.Data.DataColumn("dblSecTtoUAPEarn4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTtoUAPEarn4);
                this.columndblSecT2UEL1 = new global::System.Data.DataColumn("dblSecT2UEL1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecT2UEL1);
                this.columndblSecT2UEL2 = new global::System.Data.DataColumn("dblSecT2UEL2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecT2UEL2);
                this.columndblSecT2UEL3 = new global::System.Data.DataColumn("dblSecT2UEL3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecT2UEL3);
                this.columndblSecT2UEL4 = new global::System.Data.DataColumn("dblSecT2UEL4", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecT2UEL4);
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] {
                                this.columnlngPKTempP14P60NI}, true));
                this.columnlngPKTempP14P60NI.AutoIncrement = true;
                this.columnlngPKTempP14P60NI.AutoIncrementSeed = -1;
                this.columnlngPKTempP14P60NI.AutoIncrementStep = -1;
                this.columnlngPKTempP14P60NI.AllowDBNull = false;
                this.columnlngPKTempP14P60NI.ReadOnly = true;
                this.columnlngPKTempP14P60NI.Unique = true;
                this.columnblnQPayMode.AllowDBNull = false;
                this.columnstrNICode1.MaxLength = 35;
                this.columnstrSCONCOMP1.MaxLength = 7;
                this.columnstrSCONCOMPSuffix1.MaxLength = 1;
                this.columnstrNICode2.MaxLength = 35;
                this.columnstrSCONCOMP2.MaxLength = 7;
                this.columnstrSCONCOMPSuffix2.MaxLength = 1;
                this.columnstrNICode3.MaxLength = 35;
                this.columnstrSCONCOMP3.MaxLength = 7;
                this.columnstrSCONCOMPSuffix3.MaxLength = 1;
                this.columnstrNICode4.MaxLength = 35;
                this.columnstrSCONCOMP4.MaxLength = 7;
                this.columnstrSCONCOMPSuffix4.MaxLength = 1;
                this.columndblSecT2UEL1.AllowDBNull = false;
                this.columndblSecT2UEL2.AllowDBNull = false;
                this.columndblSecT2UEL3.AllowDBNull = false;
                this.columndblSecT2UEL4.AllowDBNull = false;
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public tblTempP14P60NIRow NewtblTempP14P60NIRow() {
                return ((tblTempP14P60NIRow)(this.NewRow()));
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempP14P60NIRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Type GetRowType() {
                return typeof(tblTempP14P60NIRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.tblTempP14P60NIRowChanged != null)) {
                    this.tblTempP14P60NIRowChanged(this, new tblTempP14P60NIRowChangeEvent(((tblTempP14P60NIRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.tblTempP14P60NIRowChanging != null)) {
                    this.tblTempP14P60NIRowChanging(this, new tblTempP14P60NIRowChangeEvent(((tblTempP14P60NIRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.tblTempP14P60NIRowDeleted != null)) {
                    this.tblTempP14P60NIRowDeleted(this, new tblTempP14P60NIRowChangeEvent(((tblTempP14P60NIRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.tblTempP14P60NIRowDeleting != null)) {
                    this.tblTempP14P60NIRowDeleting(this, new tblTempP14P60NIRowChangeEvent(((tblTempP14P60NIRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void RemovetblTempP14P60NIRow(tblTempP14P60NIRow row) {
                this.Rows.Remove(row);
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedTableSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
                global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
                global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
                dstTempP14P60NI ds = new dstTempP14P60NI();
                global::System.Xml.Schema.XmlSchemaAny any1 = new global::System.Xml.Schema.XmlSchemaAny();
                any1.Namespace = "http://www.w3.org/2001/XMLSchema";
                any1.MinOccurs = new decimal(0);
                any1.MaxOccurs = decimal.MaxValue;
                any1.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any1);
                global::System.Xml.Schema.XmlSchemaAny any2 = new global::System.Xml.Schema.XmlSchemaAny();
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1";
                any2.MinOccurs = new decimal(1);
                any2.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any2);
                global::System.Xml.Schema.XmlSchemaAttribute attribute1 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute1.Name = "namespace";
                attribute1.FixedValue = ds.Namespace;
                type.Attributes.Add(attribute1);
                global::System.Xml.Schema.XmlSchemaAttribute attribute2 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute2.Name = "tableTypeName";
                attribute2.FixedValue = "tblTempP14P60NIDataTable";
                type.Attributes.Add(attribute2);
                type.Particle = sequence;
                global::System.Xml.Schema.XmlSchema dsSchema = ds.GetSchemaSerializable();
                if (xs.Contains(dsSchema.TargetNamespace)) {
                    global::System.IO.MemoryStream s1 = new global::System.IO.MemoryStream();
                    global::System.IO.MemoryStream s2 = new global::System.IO.MemoryStream();
                    try {
                        global::System.Xml.Schema.XmlSchema schema = null;
                        dsSchema.Write(s1);
                        for (global::System.Collections.IEnumerator schemas = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator(); schemas.MoveNext(); ) {
                            schema = ((global::System.Xml.Schema.XmlSchema)(schemas.Current));
                            s2.SetLength(0);
                            schema.Write(s2);
                            if ((s1.Length == s2.Length)) {
                                s1.Position = 0;
                                s2.Position = 0;
                                for (; ((s1.Position != s1.Length) 
                                            && (s1.ReadByte() == s2.ReadByte())); ) {
                                    ;
                                }
                                if ((s1.Position == s1.Length)) {
                                    return type;
                                }
                            }
                        }
                    }
                    finally {
                        if ((s1 != null)) {
                            s1.Close();
                        }
                        if ((s2 != null)) {
                            s2.Close();
                        }
                    }
                }
                xs.Add(dsSchema);
                return type;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempP14P60NIRow : global::System.Data.DataRow {
            
            private tblTempP14P60NIDataTable tabletblTempP14P60NI;
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal tblTempP14P60NIRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tabletblTempP14P60NI = ((tblTempP14P60NIDataTable)(this.Table));
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int lngPKTempP14P60NI {
                get {
                    return ((int)(this[this.tabletblTempP14P60NI.lngPKTempP14P60NIColumn]));
                }
                set {
                    this[this.tabletblTempP14P60NI.lngPKTempP14P60NIColumn] = value;
                }
            }
        }
    }
}

#pragma warning restore 1591
