namespace DORVAVO.Datasets.Standard.dstTempP14P60NITableAdapters {
    
    
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    public partial class tblTempP14P60NITableAdapter : global::System.ComponentModel.Component {
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(int? lngFKEmployee, int? lngFKCompany, int? lngFKUser, bool blnQPayMode, string strNICode1, double? dblSumOfdblUP2LELEarn1, double? dblSumOfdblLEL2ETEarn1, double? dblSumOfdblET2UAPEarn1, double? dblSumOfdblUAP2UELEarn1, double? dblSumOfdblNIEE1, double? dblSumOfdblNIER1, double? dblSumOfdblNIEeRebate1, double? dblSumOfdblNIErRebate1, double? dblSumOfdblNIEeRefund1, double? dblSumOfdblNIErRefund1, string strSCONCOMP1, string strSCONCOMPSuffix1, int? lngECONSCONSelection1, string strNICode2, double? dblSumOfdblUP2LELEarn2, double? dblSumOfdblLEL2ETEarn2, double? dblSumOfdblET2UAPEarn2, double? dblSumOfdblUAP2UELEarn2, double? dblSumOfdblNIEE2, double? dblSumOfdblNIER2, double? dblSumOfdblNIEeRebate2, double? dblSumOfdblNIErRebate2, double? dblSumOfdblNIEeRefund2, double? dblSumOfdblNIErRefund2, string strSCONCOMP2, string strSCONCOMPSuffix2, int? lngECONSCONSelection2, string strNICode3, double? dblSumOfdblUP2LELEarn3, double? dblSumOfdblLEL2ETEarn3, double? dblSumOfdblET2UAPEarn3, double? dblSumOfdblUAP2UELEarn3, double? dblSumOfdblNIEE3, double? dblSumOfdblNIER3, double? dblSumOfdblNIEeRebate3, double? dblSumOfdblNIErRebate3, double? dblSumOfdblNIEeRefund3, double? dblSumOfdblNIErRefund3, string strSCONCOMP3, string strSCONCOMPSuffix3, int? lngECONSCONSelection3, string strNICode4, double? dblSumOfdblUP2LELEarn4, double? dblSumOfdblLEL2ETEarn4, double? dblSumOfdblET2UAPEarn4, double? dblSumOfdblUAP2UELEarn4, double? dblSumOfdblNIEE4, double? dblSumOfdblNIER4, double? dblSumOfdblNIEeRebate4, double? dblSumOfdblNIErRebate4, double? dblSumOfdblNIEeRefund4, double? dblSumOfdblNIErRefund4, string strSCONCOMP4, string strSCONCOMPSuffix4, int? lngECONSCONSelection4, double? dblLELtoSecTearn1, double? dblSecTtoPriTEarn1, double? dblPriTtoUAPEarn1, double? dblLELtoSecTearn2, double? dblSecTtoPriTEarn2, double? dblPriTtoUAPEarn2, double? dblLELtoSecTearn3, double? dblSecTtoPriTEarn3, double? dblPriTtoUAPEarn3, double? dblLELtoSecTearn4, double? dblSecTtoPriTEarn4, double? dblPriTtoUAPEarn4, double? dblLELtoPriTearn1, double? dblPriTtoSecTEarn1, double? dblSecTtoUAPEarn1, double? dblLELtoPriTearn2, double? dblPriTtoSecTEarn2, double? dblSecTtoUAPEarn2, double? dblLELtoPriTearn3, double? dblPriTtoSecTEarn3, double? dblSecTtoUAPEarn3, double? dblLELtoPriTearn4, double? dblPriTtoSecTEarn4, double? dblSecTtoUAPEarn4, double dblSecT2UEL1, double dblSecT2UEL2, double dblSecT2UEL3, double dblSecT2UEL4, int Original_lngPKTempP14P60NI, int? Original_lngFKEmployee, int? Original_lngFKCompany, int? Original_lngFKUser, bool Original_blnQPayMode, string Original_strNICode1, double? Original_dblSumOfdblUP2LELEarn1, double? Original_dblSumOfdblLEL2ETEarn1, double? Original_dblSumOfdblET2UAPEarn1, double? Original_dblSumOfdblUAP2UELEarn1, double? Original_dblSumOfdblNIEE1, double? Original_dblSumOfdblNIER1, double? Original_dblSumOfdblNIEeRebate1, double? Original_dblSumOfdblNIErRebate1, double? Original_dblSumOfdblNIEeRefund1, double? Original_dblSumOfdblNIErRefund1, string Original_strSCONCOMP1, string Original_strSCONCOMPSuffix1, int? Original_lngECONSCONSelection1, string Original_strNICode2, double? Original_dblSumOfdblUP2LELEarn2, double? Original_dblSumOfdblLEL2ETEarn2, double? Original_dblSumOfdblET2UAPEarn2, double? Original_dblSumOfdblUAP2UELEarn2, double? Original_dblSumOfdblNIEE2, double? Original_dblSumOfdblNIER2, double? Original_dblSumOfdblNIEeRebate2, double? Original_dblSumOfdblNIErRebate2, double? Original_dblSumOfdblNIEeRefund2, double? Original_dblSumOfdblNIErRefund2, string Original_strSCONCOMP2, string Original_strSCONCOMPSuffix2, int? Original_lngECONSCONSelection2, string Original_strNICode3, double? Original_dblSumOfdblUP2LELEarn3, double? Original_dblSumOfdblLEL2ETEarn3, double? Original_dblSumOfdblET2UAPEarn3, double? Original_dblSumOfdblUAP2UELEarn3, double? Original_dblSumOfdblNIEE3, double? Original_dblSumOfdblNIER3, double? Original_dblSumOfdblNIEeRebate3, double? Original_dblSumOfdblNIErRebate3, double? Original_dblSumOfdblNIEeRefund3, double? Original_dblSumOfdblNIErRefund3, string Original_strSCONCOMP3, string Original_strSCONCOMPSuffix3, int? Original_lngECONSCONSelection3, string Original_strNICode4, double? Original_dblSumOfdblUP2LELEarn4, double? Original_dblSumOfdblLEL2ETEarn4, double? Original_dblSumOfdblET2UAPEarn4, double? Original_dblSumOfdblUAP2UELEarn4, double? Original_dblSumOfdblNIEE4, double? Original_dblSumOfdblNIER4, double? Original_dblSumOfdblNIEeRebate4, double? Original_dblSumOfdblNIErRebate4, double? Original_dblSumOfdblNIEeRefund4, double? Original_dblSumOfdblNIErRefund4, string Original_strSCONCOMP4, string Original_strSCONCOMPSuffix4, int? Original_lngECONSCONSelection4, double? Original_dblLELtoSecTearn1, double? Original_dblSecTtoPriTEarn1, double? Original_dblPriTtoUAPEarn1, double? Original_dblLELtoSecTearn2, double? Original_dblSecTtoPriTEarn2, double? Original_dblPriTtoUAPEarn2, double? Original_dblLELtoSecTearn3, double? Original_dblSecTtoPriTEarn3, double? Original_dblPriTtoUAPEarn3, double? Original_dblLELtoSecTearn4, double? Original_dblSecTtoPriTEarn4, double? Original_dblPriTtoUAPEarn4, double? Original_dblLELtoPriTearn1, double? Original_dblPriTtoSecTEarn1, double? Original_dblSecTtoUAPEarn1, double? Original_dblLELtoPriTearn2, double? Original_dblPriTtoSecTEarn2, double? Original_dblSecTtoUAPEarn2, double? Original_dblLELtoPriTearn3, double? Original_dblPriTtoSecTEarn3, double? Original_dblSecTtoUAPEarn3, double? Original_dblLELtoPriTearn4, double? Original_dblPriTtoSecTEarn4, double? Original_dblSecTtoUAPEarn4, double Original_dblSecT2UEL1, double Original_dblSecT2UEL2, double Original_dblSecT2UEL3, double Original_dblSecT2UEL4, int lngPKTempP14P60NI) {
            if ((lngFKEmployee.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[0].Value = ((int)(lngFKEmployee.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[0].Value = global::System.DBNull.Value;
            }
            if ((lngFKCompany.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[1].Value = ((int)(lngFKCompany.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            if ((lngFKUser.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[2].Value = ((int)(lngFKUser.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[3].Value = ((bool)(blnQPayMode));
            if ((strNICode1 == null)) {
                this.Adapter.UpdateCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[4].Value = ((string)(strNICode1));
            }
            if ((dblSumOfdblUP2LELEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[5].Value = ((double)(dblSumOfdblUP2LELEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblLEL2ETEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[6].Value = ((double)(dblSumOfdblLEL2ETEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[6].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblET2UAPEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[7].Value = ((double)(dblSumOfdblET2UAPEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[7].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblUAP2UELEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[8].Value = ((double)(dblSumOfdblUAP2UELEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[8].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEE1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[9].Value = ((double)(dblSumOfdblNIEE1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[9].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIER1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[10].Value = ((double)(dblSumOfdblNIER1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[10].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRebate1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[11].Value = ((double)(dblSumOfdblNIEeRebate1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRebate1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[12].Value = ((double)(dblSumOfdblNIErRebate1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRefund1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[13].Value = ((double)(dblSumOfdblNIEeRefund1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRefund1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[14].Value = ((double)(dblSumOfdblNIErRefund1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            if ((strSCONCOMP1 == null)) {
                this.Adapter.UpdateCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[15].Value = ((string)(strSCONCOMP1));
            }
            if ((strSCONCOMPSuffix1 == null)) {
                this.Adapter.UpdateCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[16].Value = ((string)(strSCONCOMPSuffix1));
            }
            if ((lngECONSCONSelection1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[17].Value = ((int)(lngECONSCONSelection1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            if ((strNICode2 == null)) {
                this.Adapter.UpdateCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[18].Value = ((string)(strNICode2));
            }
            if ((dblSumOfdblUP2LELEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[19].Value = ((double)(dblSumOfdblUP2LELEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblLEL2ETEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[20].Value = ((double)(dblSumOfdblLEL2ETEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblET2UAPEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[21].Value = ((double)(dblSumOfdblET2UAPEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblUAP2UELEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[22].Value = ((double)(dblSumOfdblUAP2UELEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEE2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[23].Value = ((double)(dblSumOfdblNIEE2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIER2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[24].Value = ((double)(dblSumOfdblNIER2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRebate2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[25].Value = ((double)(dblSumOfdblNIEeRebate2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRebate2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[26].Value = ((double)(dblSumOfdblNIErRebate2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRefund2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[27].Value = ((double)(dblSumOfdblNIEeRefund2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRefund2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[28].Value = ((double)(dblSumOfdblNIErRefund2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            if ((strSCONCOMP2 == null)) {
                this.Adapter.UpdateCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[29].Value = ((string)(strSCONCOMP2));
            }
            if ((strSCONCOMPSuffix2 == null)) {
                this.Adapter.UpdateCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[30].Value = ((string)(strSCONCOMPSuffix2));
            }
            if ((lngECONSCONSelection2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[31].Value = ((int)(lngECONSCONSelection2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            if ((strNICode3 == null)) {
                this.Adapter.UpdateCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[32].Value = ((string)(strNICode3));
            }
            if ((dblSumOfdblUP2LELEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[33].Value = ((double)(dblSumOfdblUP2LELEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblLEL2ETEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[34].Value = ((double)(dblSumOfdblLEL2ETEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblET2UAPEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[35].Value = ((double)(dblSumOfdblET2UAPEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblUAP2UELEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[36].Value = ((double)(dblSumOfdblUAP2UELEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEE3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[37].Value = ((double)(dblSumOfdblNIEE3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIER3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[38].Value = ((double)(dblSumOfdblNIER3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[38].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRebate3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[39].Value = ((double)(dblSumOfdblNIEeRebate3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[39].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRebate3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[40].Value = ((double)(dblSumOfdblNIErRebate3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRefund3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[41].Value = ((double)(dblSumOfdblNIEeRefund3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRefund3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[42].Value = ((double)(dblSumOfdblNIErRefund3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            if ((strSCONCOMP3 == null)) {
                this.Adapter.UpdateCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[43].Value = ((string)(strSCONCOMP3));
            }
            if ((strSCONCOMPSuffix3 == null)) {
                this.Adapter.UpdateCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[44].Value = ((string)(strSCONCOMPSuffix3));
            }
            if ((lngECONSCONSelection3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[45].Value = ((int)(lngECONSCONSelection3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            if ((strNICode4 == null)) {
                this.Adapter.UpdateCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[46].Value = ((string)(strNICode4));
            }
            if ((dblSumOfdblUP2LELEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[47].Value = ((double)(dblSumOfdblUP2LELEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[47].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblLEL2ETEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[48].Value = ((double)(dblSumOfdblLEL2ETEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[48].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblET2UAPEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[49].Value = ((double)(dblSumOfdblET2UAPEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblUAP2UELEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[50].Value = ((double)(dblSumOfdblUAP2UELEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[50].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEE4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[51].Value = ((double)(dblSumOfdblNIEE4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIER4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[52].Value = ((double)(dblSumOfdblNIER4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRebate4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[53].Value = ((double)(dblSumOfdblNIEeRebate4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[53].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRebate4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[54].Value = ((double)(dblSumOfdblNIErRebate4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIEeRefund4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[55].Value = ((double)(dblSumOfdblNIEeRefund4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            if ((dblSumOfdblNIErRefund4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[56].Value = ((double)(dblSumOfdblNIErRefund4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[56].Value = global::System.DBNull.Value;
            }
            if ((strSCONCOMP4 == null)) {
                this.Adapter.UpdateCommand.Parameters[57].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[57].Value = ((string)(strSCONCOMP4));
            }
            if ((strSCONCOMPSuffix4 == null)) {
                this.Adapter.UpdateCommand.Parameters[58].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[58].Value = ((string)(strSCONCOMPSuffix4));
            }
            if ((lngECONSCONSelection4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[59].Value = ((int)(lngECONSCONSelection4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[59].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoSecTearn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[60].Value = ((double)(dblLELtoSecTearn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[60].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoPriTEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[61].Value = ((double)(dblSecTtoPriTEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[61].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoUAPEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[62].Value = ((double)(dblPriTtoUAPEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[62].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoSecTearn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[63].Value = ((double)(dblLELtoSecTearn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[63].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoPriTEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[64].Value = ((double)(dblSecTtoPriTEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[64].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoUAPEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[65].Value = ((double)(dblPriTtoUAPEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[65].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoSecTearn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[66].Value = ((double)(dblLELtoSecTearn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[66].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoPriTEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[67].Value = ((double)(dblSecTtoPriTEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[67].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoUAPEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[68].Value = ((double)(dblPriTtoUAPEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[68].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoSecTearn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[69].Value = ((double)(dblLELtoSecTearn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[69].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoPriTEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[70].Value = ((double)(dblSecTtoPriTEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[70].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoUAPEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[71].Value = ((double)(dblPriTtoUAPEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[71].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoPriTearn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[72].Value = ((double)(dblLELtoPriTearn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[72].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoSecTEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[73].Value = ((double)(dblPriTtoSecTEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[73].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoUAPEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[74].Value = ((double)(dblSecTtoUAPEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[74].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoPriTearn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[75].Value = ((double)(dblLELtoPriTearn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[75].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoSecTEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[76].Value = ((double)(dblPriTtoSecTEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[76].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoUAPEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[77].Value = ((double)(dblSecTtoUAPEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[77].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoPriTearn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[78].Value = ((double)(dblLELtoPriTearn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[78].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoSecTEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[79].Value = ((double)(dblPriTtoSecTEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[79].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoUAPEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[80].Value = ((double)(dblSecTtoUAPEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[80].Value = global::System.DBNull.Value;
            }
            if ((dblLELtoPriTearn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[81].Value = ((double)(dblLELtoPriTearn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[81].Value = global::System.DBNull.Value;
            }
            if ((dblPriTtoSecTEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[82].Value = ((double)(dblPriTtoSecTEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[82].Value = global::System.DBNull.Value;
            }
            if ((dblSecTtoUAPEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[83].Value = ((double)(dblSecTtoUAPEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[83].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[84].Value = ((double)(dblSecT2UEL1));
            this.Adapter.UpdateCommand.Parameters[85].Value = ((double)(dblSecT2UEL2));
            this.Adapter.UpdateCommand.Parameters[86].Value = ((double)(dblSecT2UEL3));
            this.Adapter.UpdateCommand.Parameters[87].Value = ((double)(dblSecT2UEL4));
            this.Adapter.UpdateCommand.Parameters[88].Value = ((int)(Original_lngPKTempP14P60NI));
            if ((Original_lngFKEmployee.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[89].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[90].Value = ((int)(Original_lngFKEmployee.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[89].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[90].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKCompany.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[91].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[92].Value = ((int)(Original_lngFKCompany.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[91].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[92].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKUser.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[93].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[94].Value = ((int)(Original_lngFKUser.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[93].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[94].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[95].Value = ((bool)(Original_blnQPayMode));
            if ((Original_strNICode1 == null)) {
                this.Adapter.UpdateCommand.Parameters[96].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[97].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[96].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[97].Value = ((string)(Original_strNICode1));
            }
            if ((Original_dblSumOfdblUP2LELEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[98].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[99].Value = ((double)(Original_dblSumOfdblUP2LELEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[98].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[99].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblLEL2ETEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[100].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[101].Value = ((double)(Original_dblSumOfdblLEL2ETEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[100].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[101].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblET2UAPEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[102].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[103].Value = ((double)(Original_dblSumOfdblET2UAPEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[102].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[103].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblUAP2UELEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[104].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[105].Value = ((double)(Original_dblSumOfdblUAP2UELEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[104].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[105].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEE1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[106].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[107].Value = ((double)(Original_dblSumOfdblNIEE1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[106].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[107].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIER1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[108].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[109].Value = ((double)(Original_dblSumOfdblNIER1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[108].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[109].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRebate1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[110].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[111].Value = ((double)(Original_dblSumOfdblNIEeRebate1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[110].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[111].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRebate1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[112].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[113].Value = ((double)(Original_dblSumOfdblNIErRebate1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[112].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[113].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRefund1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[114].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[115].Value = ((double)(Original_dblSumOfdblNIEeRefund1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[114].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[115].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRefund1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[116].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[117].Value = ((double)(Original_dblSumOfdblNIErRefund1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[116].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[117].Value = global::System.DBNull.Value;
            }
            if ((Original_strSCONCOMP1 == null)) {
                this.Adapter.UpdateCommand.Parameters[118].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[119].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[118].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[119].Value = ((string)(Original_strSCONCOMP1));
            }
            if ((Original_strSCONCOMPSuffix1 == null)) {
                this.Adapter.UpdateCommand.Parameters[120].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[121].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[120].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[121].Value = ((string)(Original_strSCONCOMPSuffix1));
            }
            if ((Original_lngECONSCONSelection1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[122].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[123].Value = ((int)(Original_lngECONSCONSelection1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[122].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[123].Value = global::System.DBNull.Value;
            }
            if ((Original_strNICode2 == null)) {
                this.Adapter.UpdateCommand.Parameters[124].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[125].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[124].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[125].Value = ((string)(Original_strNICode2));
            }
            if ((Original_dblSumOfdblUP2LELEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[126].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[127].Value = ((double)(Original_dblSumOfdblUP2LELEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[126].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[127].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblLEL2ETEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[128].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[129].Value = ((double)(Original_dblSumOfdblLEL2ETEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[128].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[129].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblET2UAPEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[130].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[131].Value = ((double)(Original_dblSumOfdblET2UAPEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[130].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[131].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblUAP2UELEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[132].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[133].Value = ((double)(Original_dblSumOfdblUAP2UELEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[132].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[133].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEE2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[134].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[135].Value = ((double)(Original_dblSumOfdblNIEE2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[134].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[135].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIER2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[136].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[137].Value = ((double)(Original_dblSumOfdblNIER2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[136].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[137].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRebate2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[138].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[139].Value = ((double)(Original_dblSumOfdblNIEeRebate2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[138].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[139].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRebate2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[140].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[141].Value = ((double)(Original_dblSumOfdblNIErRebate2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[140].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[141].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRefund2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[142].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[143].Value = ((double)(Original_dblSumOfdblNIEeRefund2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[142].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[143].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRefund2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[144].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[145].Value = ((double)(Original_dblSumOfdblNIErRefund2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[144].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[145].Value = global::System.DBNull.Value;
            }
            if ((Original_strSCONCOMP2 == null)) {
                this.Adapter.UpdateCommand.Parameters[146].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[147].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[146].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[147].Value = ((string)(Original_strSCONCOMP2));
            }
            if ((Original_strSCONCOMPSuffix2 == null)) {
                this.Adapter.UpdateCommand.Parameters[148].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[149].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[148].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[149].Value = ((string)(Original_strSCONCOMPSuffix2));
            }
            if ((Original_lngECONSCONSelection2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[150].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[151].Value = ((int)(Original_lngECONSCONSelection2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[150].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[151].Value = global::System.DBNull.Value;
            }
            if ((Original_strNICode3 == null)) {
                this.Adapter.UpdateCommand.Parameters[152].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[153].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[152].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[153].Value = ((string)(Original_strNICode3));
            }
            if ((Original_dblSumOfdblUP2LELEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[154].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[155].Value = ((double)(Original_dblSumOfdblUP2LELEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[154].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[155].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblLEL2ETEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[156].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[157].Value = ((double)(Original_dblSumOfdblLEL2ETEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[156].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[157].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblET2UAPEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[158].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[159].Value = ((double)(Original_dblSumOfdblET2UAPEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[158].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[159].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblUAP2UELEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[160].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[161].Value = ((double)(Original_dblSumOfdblUAP2UELEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[160].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[161].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEE3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[162].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[163].Value = ((double)(Original_dblSumOfdblNIEE3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[162].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[163].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIER3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[164].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[165].Value = ((double)(Original_dblSumOfdblNIER3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[164].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[165].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRebate3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[166].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[167].Value = ((double)(Original_dblSumOfdblNIEeRebate3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[166].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[167].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRebate3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[168].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[169].Value = ((double)(Original_dblSumOfdblNIErRebate3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[168].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[169].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRefund3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[170].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[171].Value = ((double)(Original_dblSumOfdblNIEeRefund3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[170].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[171].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRefund3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[172].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[173].Value = ((double)(Original_dblSumOfdblNIErRefund3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[172].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[173].Value = global::System.DBNull.Value;
            }
            if ((Original_strSCONCOMP3 == null)) {
                this.Adapter.UpdateCommand.Parameters[174].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[175].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[174].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[175].Value = ((string)(Original_strSCONCOMP3));
            }
            if ((Original_strSCONCOMPSuffix3 == null)) {
                this.Adapter.UpdateCommand.Parameters[176].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[177].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[176].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[177].Value = ((string)(Original_strSCONCOMPSuffix3));
            }
            if ((Original_lngECONSCONSelection3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[178].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[179].Value = ((int)(Original_lngECONSCONSelection3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[178].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[179].Value = global::System.DBNull.Value;
            }
            if ((Original_strNICode4 == null)) {
                this.Adapter.UpdateCommand.Parameters[180].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[181].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[180].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[181].Value = ((string)(Original_strNICode4));
            }
            if ((Original_dblSumOfdblUP2LELEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[182].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[183].Value = ((double)(Original_dblSumOfdblUP2LELEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[182].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[183].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblLEL2ETEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[184].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[185].Value = ((double)(Original_dblSumOfdblLEL2ETEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[184].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[185].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblET2UAPEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[186].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[187].Value = ((double)(Original_dblSumOfdblET2UAPEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[186].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[187].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblUAP2UELEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[188].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[189].Value = ((double)(Original_dblSumOfdblUAP2UELEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[188].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[189].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEE4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[190].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[191].Value = ((double)(Original_dblSumOfdblNIEE4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[190].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[191].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIER4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[192].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[193].Value = ((double)(Original_dblSumOfdblNIER4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[192].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[193].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRebate4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[194].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[195].Value = ((double)(Original_dblSumOfdblNIEeRebate4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[194].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[195].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRebate4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[196].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[197].Value = ((double)(Original_dblSumOfdblNIErRebate4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[196].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[197].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRefund4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[198].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[199].Value = ((double)(Original_dblSumOfdblNIEeRefund4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[198].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[199].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRefund4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[200].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[201].Value = ((double)(Original_dblSumOfdblNIErRefund4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[200].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[201].Value = global::System.DBNull.Value;
            }
            if ((Original_strSCONCOMP4 == null)) {
                this.Adapter.UpdateCommand.Parameters[202].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[203].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[202].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[203].Value = ((string)(Original_strSCONCOMP4));
            }
            if ((Original_strSCONCOMPSuffix4 == null)) {
                this.Adapter.UpdateCommand.Parameters[204].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[205].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[204].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[205].Value = ((string)(Original_strSCONCOMPSuffix4));
            }
            if ((Original_lngECONSCONSelection4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[206].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[207].Value = ((int)(Original_lngECONSCONSelection4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[206].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[207].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoSecTearn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[208].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[209].Value = ((double)(Original_dblLELtoSecTearn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[208].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[209].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoPriTEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[210].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[211].Value = ((double)(Original_dblSecTtoPriTEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[210].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[211].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoUAPEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[212].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[213].Value = ((double)(Original_dblPriTtoUAPEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[212].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[213].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoSecTearn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[214].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[215].Value = ((double)(Original_dblLELtoSecTearn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[214].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[215].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoPriTEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[216].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[217].Value = ((double)(Original_dblSecTtoPriTEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[216].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[217].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoUAPEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[218].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[219].Value = ((double)(Original_dblPriTtoUAPEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[218].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[219].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoSecTearn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[220].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[221].Value = ((double)(Original_dblLELtoSecTearn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[220].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[221].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoPriTEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[222].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[223].Value = ((double)(Original_dblSecTtoPriTEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[222].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[223].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoUAPEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[224].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[225].Value = ((double)(Original_dblPriTtoUAPEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[224].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[225].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoSecTearn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[226].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[227].Value = ((double)(Original_dblLELtoSecTearn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[226].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[227].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoPriTEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[228].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[229].Value = ((double)(Original_dblSecTtoPriTEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[228].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[229].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoUAPEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[230].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[231].Value = ((double)(Original_dblPriTtoUAPEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[230].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[231].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoPriTearn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[232].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[233].Value = ((double)(Original_dblLELtoPriTearn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[232].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[233].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoSecTEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[234].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[235].Value = ((double)(Original_dblPriTtoSecTEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[234].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[235].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoUAPEarn1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[236].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[237].Value = ((double)(Original_dblSecTtoUAPEarn1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[236].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[237].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoPriTearn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[238].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[239].Value = ((double)(Original_dblLELtoPriTearn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[238].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[239].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoSecTEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[240].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[241].Value = ((double)(Original_dblPriTtoSecTEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[240].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[241].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoUAPEarn2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[242].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[243].Value = ((double)(Original_dblSecTtoUAPEarn2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[242].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[243].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoPriTearn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[244].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[245].Value = ((double)(Original_dblLELtoPriTearn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[244].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[245].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoSecTEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[246].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[247].Value = ((double)(Original_dblPriTtoSecTEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[246].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[247].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoUAPEarn3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[248].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[249].Value = ((double)(Original_dblSecTtoUAPEarn3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[248].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[249].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoPriTearn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[250].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[251].Value = ((double)(Original_dblLELtoPriTearn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[250].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[251].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoSecTEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[252].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[253].Value = ((double)(Original_dblPriTtoSecTEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[252].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[253].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoUAPEarn4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[254].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[255].Value = ((double)(Original_dblSecTtoUAPEarn4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[254].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[255].Value = global::System.DBNull.Value;
            }
            this.Adapter.UpdateCommand.Parameters[256].Value = ((double)(Original_dblSecT2UEL1));
            this.Adapter.UpdateCommand.Parameters[257].Value = ((double)(Original_dblSecT2UEL2));
            this.Adapter.UpdateCommand.Parameters[258].Value = ((double)(Original_dblSecT2UEL3));
            this.Adapter.UpdateCommand.Parameters[259].Value = ((double)(Original_dblSecT2UEL4));
            this.Adapter.UpdateCommand.Parameters[260].Value = ((int)(lngPKTempP14P60NI));
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.UpdateCommand.Connection.State;
            if (((this.Adapter.UpdateCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.UpdateCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.UpdateCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.UpdateCommand.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}
#pragma warning restore 1591
