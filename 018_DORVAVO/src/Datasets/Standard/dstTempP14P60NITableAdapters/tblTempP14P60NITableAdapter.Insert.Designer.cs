namespace DORVAVO.Datasets.Standard.dstTempP14P60NITableAdapters {
    public partial class tblTempP14P60NITableAdapter : global::System.ComponentModel.Component {
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(global::System.Nullable<int> lngFKEmployee, global::System.Nullable<int> lngFKCompany, global::System.Nullable<int> lngFKUser, bool blnQPayMode, string strNICode1, global::System.Nullable<double> dblSumOfdblUP2LELEarn1, global::System.Nullable<double> dblSumOfdblLEL2ETEarn1, global::System.Nullable<double> dblSumOfdblET2UAPEarn1, global::System.Nullable<double> dblSumOfdblUAP2UELEarn1, global::System.Nullable<double> dblSumOfdblNIEE1, global::System.Nullable<double> dblSumOfdblNIER1, global::System.Nullable<double> dblSumOfdblNIEeRebate1, global::System.Nullable<double> dblSumOfdblNIErRebate1, global::System.Nullable<double> dblSumOfdblNIEeRefund1, global::System.Nullable<double> dblSumOfdblNIErRefund1, string strSCONCOMP1, string strSCONCOMPSuffix1, global::System.Nullable<int> lngECONSCONSelection1, string strNICode2, global::System.Nullable<double> dblSumOfdblUP2LELEarn2, global::System.Nullable<double> dblSumOfdblLEL2ETEarn2, global::System.Nullable<double> dblSumOfdblET2UAPEarn2, global::System.Nullable<double> dblSumOfdblUAP2UELEarn2, global::System.Nullable<double> dblSumOfdblNIEE2, global::System.Nullable<double> dblSumOfdblNIER2, global::System.Nullable<double> dblSumOfdblNIEeRebate2, global::System.Nullable<double> dblSumOfdblNIErRebate2, global::System.Nullable<double> dblSumOfdblNIEeRefund2, global::System.Nullable<double> dblSumOfdblNIErRefund2, string strSCONCOMP2, string strSCONCOMPSuffix2, global::System.Nullable<int> lngECONSCONSelection2, string strNICode3, global::System.Nullable<double> dblSumOfdblUP2LELEarn3, global::System.Nullable<double> dblSumOfdblLEL2ETEarn3, global::System.Nullable<double> dblSumOfdblET2UAPEarn3, global::System.Nullable<double> dblSumOfdblUAP2UELEarn3, global::System.Nullable<double> dblSumOfdblNIEE3, global::System.Nullable<double> dblSumOfdblNIER3, global::System.Nullable<double> dblSumOfdblNIEeRebate3, global::System.Nullable<double> dblSumOfdblNIErRebate3, global::System.Nullable<double> dblSumOfdblNIEeRefund3, global::System.Nullable<double> dblSumOfdblNIErRefund3, string strSCONCOMP3, string strSCONCOMPSuffix3, global::System.Nullable<int> lngECONSCONSelection3, string strNICode4, global::System.Nullable<double> dblSumOfdblUP2LELEarn4, global::System.Nullable<double> dblSumOfdblLEL2ETEarn4, global::System.Nullable<double> dblSumOfdblET2UAPEarn4, global::System.Nullable<double> dblSumOfdblUAP2UELEarn4, global::System.Nullable<double> dblSumOfdblNIEE4, global::System.Nullable<double> dblSumOfdblNIER4, global::System.Nullable<double> dblSumOfdblNIEeRebate4, global::System.Nullable<double> dblSumOfdblNIErRebate4, global::System.Nullable<double> dblSumOfdblNIEeRefund4, global::System.Nullable<double> dblSumOfdblNIErRefund4, string strSCONCOMP4, string strSCONCOMPSuffix4, global::System.Nullable<int> lngECONSCONSelection4, global::System.Nullable<double> dblLELtoSecTearn1, global::System.Nullable<double> dblSecTtoPriTEarn1, global::System.Nullable<double> dblPriTtoUAPEarn1, global::System.Nullable<double> dblLELtoSecTearn2, global::System.Nullable<double> dblSecTtoPriTEarn2, global::System.Nullable<double> dblPriTtoUAPEarn2, global::System.Nullable<double> dblLELtoSecTearn3, global::System.Nullable<double> dblSecTtoPriTEarn3, global::System.Nullable<double> dblPriTtoUAPEarn3, global::System.Nullable<double> dblLELtoSecTearn4, global::System.Nullable<double> dblSecTtoPriTEarn4, global::System.Nullable<double> dblPriTtoUAPEarn4, global::System.Nullable<double> dblLELtoPriTearn1, global::System.Nullable<double> dblPriTtoSecTEarn1, global::System.Nullable<double> dblSecTtoUAPEarn1, global::System.Nullable<double> dblLELtoPriTearn2, global::System.Nullable<double> dblPriTtoSecTEarn2, global::System.Nullable<double> dblSecTtoUAPEarn2, global::System.Nullable<double> dblLELtoPriTearn3, global::System.Nullable<double> dblPriTtoSecTEarn3, global::System.Nullable<double> dblSecTtoUAPEarn3, global::System.Nullable<double> dblLELtoPriTearn4, global::System.Nullable<double> dblPriTtoSecTEarn4, global::System.Nullable<double> dblSecTtoUAPEarn4, double dblSecT2UEL1, double dblSecT2UEL2, double dblSecT2UEL3, double dblSecT2UEL4) {
            if ((lngFKEmployee.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[0].Value = ((int)(lngFKEmployee.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[0].Value = global::System.DBNull.Value;
            }
            if ((lngFKCompany.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[1].Value = ((int)(lngFKCompany.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            if ((lngFKUser.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[2].Value = ((int)(lngFKUser.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[3].Value = ((bool)(blnQPayMode));
            if ((strNICode1 == null)) {
                this.Adapter.InsertCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[4].Value = ((string)(strNICode1));
            }
            if ((dblSumOfdblUP2LELEarn1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[5].Value = ((double)(dblSumOfdblUP2LELEarn1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblLEL2ETEarn1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[6].Value = ((double)(dblSumOfdblLEL2ETEarn1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[6].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblET2UAPEarn1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[7].Value = ((double)(dblSumOfdblET2UAPEarn1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[7].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblUAP2UELEarn1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[8].Value = ((double)(dblSumOfdblUAP2UELEarn1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[8].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEE1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[9].Value = ((double)(dblSumOfdblNIEE1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[9].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIER1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[10].Value = ((double)(dblSumOfdblNIER1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[10].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRebate1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[11].Value = ((double)(dblSumOfdblNIEeRebate1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRebate1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[12].Value = ((double)(dblSumOfdblNIErRebate1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRefund1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[13].Value = ((double)(dblSumOfdblNIEeRefund1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRefund1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[14].Value = ((double)(dblSumOfdblNIErRefund1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            if ((strSCONCOMP1 == null)) {
                this.Adapter.InsertCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[15].Value = ((string)(strSCONCOMP1));
            }
            if ((strSCONCOMPSuffix1 == null)) {
                this.Adapter.InsertCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[16].Value = ((string)(strSCONCOMPSuffix1));
            }
            if ((lngECONSCONSelection1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[17].Value = ((int)(lngECONSCONSelection1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            if ((strNICode2 == null)) {
                this.Adapter.InsertCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[18].Value = ((string)(strNICode2));
            }
            if ((dblSumOfdblUP2LELEarn2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[19].Value = ((double)(dblSumOfdblUP2LELEarn2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblLEL2ETEarn2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[20].Value = ((double)(dblSumOfdblLEL2ETEarn2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblET2UAPEarn2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[21].Value = ((double)(dblSumOfdblET2UAPEarn2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblUAP2UELEarn2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[22].Value = ((double)(dblSumOfdblUAP2UELEarn2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEE2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[23].Value = ((double)(dblSumOfdblNIEE2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIER2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[24].Value = ((double)(dblSumOfdblNIER2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRebate2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[25].Value = ((double)(dblSumOfdblNIEeRebate2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRebate2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[26].Value = ((double)(dblSumOfdblNIErRebate2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRefund2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[27].Value = ((double)(dblSumOfdblNIEeRefund2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRefund2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[28].Value = ((double)(dblSumOfdblNIErRefund2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            if ((strSCONCOMP2 == null)) {
                this.Adapter.InsertCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[29].Value = ((string)(strSCONCOMP2));
            }
            if ((strSCONCOMPSuffix2 == null)) {
                this.Adapter.InsertCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[30].Value = ((string)(strSCONCOMPSuffix2));
            }
            if ((lngECONSCONSelection2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[31].Value = ((int)(lngECONSCONSelection2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            if ((strNICode3 == null)) {
                this.Adapter.InsertCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[32].Value = ((string)(strNICode3));
            }
            if ((dblSumOfdblUP2LELEarn3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[33].Value = ((double)(dblSumOfdblUP2LELEarn3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblLEL2ETEarn3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[34].Value = ((double)(dblSumOfdblLEL2ETEarn3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblET2UAPEarn3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[35].Value = ((double)(dblSumOfdblET2UAPEarn3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblUAP2UELEarn3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[36].Value = ((double)(dblSumOfdblUAP2UELEarn3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEE3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[37].Value = ((double)(dblSumOfdblNIEE3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIER3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[38].Value = ((double)(dblSumOfdblNIER3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[38].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRebate3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[39].Value = ((double)(dblSumOfdblNIEeRebate3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[39].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRebate3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[40].Value = ((double)(dblSumOfdblNIErRebate3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRefund3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[41].Value = ((double)(dblSumOfdblNIEeRefund3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRefund3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[42].Value = ((double)(dblSumOfdblNIErRefund3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            if ((strSCONCOMP3 == null)) {
                this.Adapter.InsertCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[43].Value = ((string)(strSCONCOMP3));
            }
            if ((strSCONCOMPSuffix3 == null)) {
                this.Adapter.InsertCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[44].Value = ((string)(strSCONCOMPSuffix3));
            }
            if ((lngECONSCONSelection3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[45].Value = ((int)(lngECONSCONSelection3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            if ((strNICode4 == null)) {
                this.Adapter.InsertCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[46].Value = ((string)(strNICode4));
            }
            if ((dblSumOfdblUP2LELEarn4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[47].Value = ((double)(dblSumOfdblUP2LELEarn4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[47].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblLEL2ETEarn4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[48].Value = ((double)(dblSumOfdblLEL2ETEarn4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[48].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblET2UAPEarn4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[49].Value = ((double)(dblSumOfdblET2UAPEarn4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblUAP2UELEarn4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[50].Value = ((double)(dblSumOfdblUAP2UELEarn4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[50].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEE4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[51].Value = ((double)(dblSumOfdblNIEE4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIER4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[52].Value = ((double)(dblSumOfdblNIER4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRebate4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[53].Value = ((double)(dblSumOfdblNIEeRebate4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[53].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRebate4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[54].Value = ((double)(dblSumOfdblNIErRebate4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRefund4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[55].Value = ((double)(dblSumOfdblNIEeRefund4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRefund4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[56].Value = ((double)(dblSumOfdblNIErRefund4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[56].Value = global::System.DBNull.Value;
            }
            if ((strSCONCOMP4 == null)) {
                this.Adapter.InsertCommand.Parameters[57].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[57].Value = ((string)(strSCONCOMP4));
            }
            if ((strSCONCOMPSuffix4 == null)) {
                this.Adapter.InsertCommand.Parameters[58].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[58].Value = ((string)(strSCONCOMPSuffix4));
            }
            if ((lngECONSCONSelection4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[59].Value = ((int)(lngECONSCONSelection4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[59].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoSecTearn1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[60].Value = ((double)(dblLELtoSecTearn1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[60].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoPriTEarn1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[61].Value = ((double)(dblSecTtoPriTEarn1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[61].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoUAPEarn1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[62].Value = ((double)(dblPriTtoUAPEarn1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[62].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoSecTearn2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[63].Value = ((double)(dblLELtoSecTearn2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[63].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoPriTEarn2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[64].Value = ((double)(dblSecTtoPriTEarn2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[64].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoUAPEarn2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[65].Value = ((double)(dblPriTtoUAPEarn2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[65].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoSecTearn3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[66].Value = ((double)(dblLELtoSecTearn3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[66].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoPriTEarn3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[67].Value = ((double)(dblSecTtoPriTEarn3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[67].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoUAPEarn3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[68].Value = ((double)(dblPriTtoUAPEarn3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[68].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoSecTearn4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[69].Value = ((double)(dblLELtoSecTearn4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[69].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoPriTEarn4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[70].Value = ((double)(dblSecTtoPriTEarn4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[70].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoUAPEarn4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[71].Value = ((double)(dblPriTtoUAPEarn4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[71].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoPriTearn1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[72].Value = ((double)(dblLELtoPriTearn1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[72].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoSecTEarn1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[73].Value = ((double)(dblPriTtoSecTEarn1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[73].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoUAPEarn1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[74].Value = ((double)(dblSecTtoUAPEarn1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[74].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoPriTearn2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[75].Value = ((double)(dblLELtoPriTearn2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[75].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoSecTEarn2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[76].Value = ((double)(dblPriTtoSecTEarn2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[76].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoUAPEarn2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[77].Value = ((double)(dblSecTtoUAPEarn2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[77].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoPriTearn3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[78].Value = ((double)(dblLELtoPriTearn3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[78].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoSecTEarn3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[79].Value = ((double)(dblPriTtoSecTEarn3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[79].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoUAPEarn3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[80].Value = ((double)(dblSecTtoUAPEarn3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[80].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoPriTearn4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[81].Value = ((double)(dblLELtoPriTearn4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[81].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoSecTEarn4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[82].Value = ((double)(dblPriTtoSecTEarn4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[82].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoUAPEarn4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[83].Value = ((double)(dblSecTtoUAPEarn4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[83].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[84].Value = ((double)(dblSecT2UEL1));
            this.Adapter.InsertCommand.Parameters[85].Value = ((double)(dblSecT2UEL2));
            this.Adapter.InsertCommand.Parameters[86].Value = ((double)(dblSecT2UEL3));
            this.Adapter.InsertCommand.Parameters[87].Value = ((double)(dblSecT2UEL4));
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.InsertCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}
#pragma warning restore 1591
