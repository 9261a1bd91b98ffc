namespace DORVAVO.Datasets.Standard.dstTempP14P60NITableAdapters {
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute(
        "Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public partial class tblTempP14P60NITableAdapter : global::System.ComponentModel.Component {
        /// <summary>
        ///Delete a row
        ///</summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute(
            "System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Delete, true)]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Delete(int Original_lngPKTempP14P60NI, global::System.Nullable<int> Original_lngFKEmployee, global::System.Nullable<int> Original_lngFKCompany, global::System.Nullable<int> Original_lngFKUser, bool Original_blnQPayMode, string Original_strNICode1, global::System.Nullable<double> Original_dblSumOfdblUP2LELEarn1, global::System.Nullable<double> Original_dblSumOfdblLEL2ETEarn1, global::System.Nullable<double> Original_dblSumOfdblET2UAPEarn1, global::System.Nullable<double> Original_dblSumOfdblUAP2UELEarn1, global::System.Nullable<double> Original_dblSumOfdblNIEE1, global::System.Nullable<double> Original_dblSumOfdblNIER1, global::System.Nullable<double> Original_dblSumOfdblNIEeRebate1, global::System.Nullable<double> Original_dblSumOfdblNIErRebate1, global::System.Nullable<double> Original_dblSumOfdblNIEeRefund1, global::System.Nullable<double> Original_dblSumOfdblNIErRefund1, string Original_strSCONCOMP1, string Original_strSCONCOMPSuffix1, global::System.Nullable<int> Original_lngECONSCONSelection1, string Original_strNICode2, global::System.Nullable<double> Original_dblSumOfdblUP2LELEarn2, global::System.Nullable<double> Original_dblSumOfdblLEL2ETEarn2, global::System.Nullable<double> Original_dblSumOfdblET2UAPEarn2, global::System.Nullable<double> Original_dblSumOfdblUAP2UELEarn2, global::System.Nullable<double> Original_dblSumOfdblNIEE2, global::System.Nullable<double> Original_dblSumOfdblNIER2, global::System.Nullable<double> Original_dblSumOfdblNIEeRebate2, global::System.Nullable<double> Original_dblSumOfdblNIErRebate2, global::System.Nullable<double> Original_dblSumOfdblNIEeRefund2, global::System.Nullable<double> Original_dblSumOfdblNIErRefund2, string Original_strSCONCOMP2, string Original_strSCONCOMPSuffix2, global::System.Nullable<int> Original_lngECONSCONSelection2, string Original_strNICode3, global::System.Nullable<double> Original_dblSumOfdblUP2LELEarn3, global::System.Nullable<double> Original_dblSumOfdblLEL2ETEarn3, global::System.Nullable<double> Original_dblSumOfdblET2UAPEarn3, global::System.Nullable<double> Original_dblSumOfdblUAP2UELEarn3, global::System.Nullable<double> Original_dblSumOfdblNIEE3, global::System.Nullable<double> Original_dblSumOfdblNIER3, global::System.Nullable<double> Original_dblSumOfdblNIEeRebate3, global::System.Nullable<double> Original_dblSumOfdblNIErRebate3, global::System.Nullable<double> Original_dblSumOfdblNIEeRefund3, global::System.Nullable<double> Original_dblSumOfdblNIErRefund3, string Original_strSCONCOMP3, string Original_strSCONCOMPSuffix3, global::System.Nullable<int> Original_lngECONSCONSelection3, string Original_strNICode4, global::System.Nullable<double> Original_dblSumOfdblUP2LELEarn4, global::System.Nullable<double> Original_dblSumOfdblLEL2ETEarn4, global::System.Nullable<double> Original_dblSumOfdblET2UAPEarn4, global::System.Nullable<double> Original_dblSumOfdblUAP2UELEarn4, global::System.Nullable<double> Original_dblSumOfdblNIEE4, global::System.Nullable<double> Original_dblSumOfdblNIER4, global::System.Nullable<double> Original_dblSumOfdblNIEeRebate4, global::System.Nullable<double> Original_dblSumOfdblNIErRebate4, global::System.Nullable<double> Original_dblSumOfdblNIEeRefund4, global::System.Nullable<double> Original_dblSumOfdblNIErRefund4, string Original_strSCONCOMP4, string Original_strSCONCOMPSuffix4, global::System.Nullable<int> Original_lngECONSCONSelection4, global::System.Nullable<double> Original_dblLELtoSecTearn1, global::System.Nullable<double> Original_dblSecTtoPriTEarn1, global::System.Nullable<double> Original_dblPriTtoUAPEarn1, global::System.Nullable<double> Original_dblLELtoSecTearn2, global::System.Nullable<double> Original_dblSecTtoPriTEarn2, global::System.Nullable<double> Original_dblPriTtoUAPEarn2, global::System.Nullable<double> Original_dblLELtoSecTearn3, global::System.Nullable<double> Original_dblSecTtoPriTEarn3, global::System.Nullable<double> Original_dblPriTtoUAPEarn3, global::System.Nullable<double> Original_dblLELtoSecTearn4, global::System.Nullable<double> Original_dblSecTtoPriTEarn4, global::System.Nullable<double> Original_dblPriTtoUAPEarn4, global::System.Nullable<double> Original_dblLELtoPriTearn1, global::System.Nullable<double> Original_dblPriTtoSecTEarn1, global::System.Nullable<double> Original_dblSecTtoUAPEarn1, global::System.Nullable<double> Original_dblLELtoPriTearn2, global::System.Nullable<double> Original_dblPriTtoSecTEarn2, global::System.Nullable<double> Original_dblSecTtoUAPEarn2, global::System.Nullable<double> Original_dblLELtoPriTearn3, global::System.Nullable<double> Original_dblPriTtoSecTEarn3, global::System.Nullable<double> Original_dblSecTtoUAPEarn3, global::System.Nullable<double> Original_dblLELtoPriTearn4, global::System.Nullable<double> Original_dblPriTtoSecTEarn4, global::System.Nullable<double> Original_dblSecTtoUAPEarn4, double Original_dblSecT2UEL1, double Original_dblSecT2UEL2, double Original_dblSecT2UEL3, double Original_dblSecT2UEL4) {
            ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[0].Value = ((int)(Original_lngPKTempP14P60NI));
            if ((Original_lngFKEmployee.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[1].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[2].Value = ((object)(Original_lngFKEmployee.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[1].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[2].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKCompany.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[3].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[4].Value = ((object)(Original_lngFKCompany.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[3].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[4].Value = global::System.DBNull.Value;
            }
            if ((Original_lngFKUser.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[5].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[6].Value = ((object)(Original_lngFKUser.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[5].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[6].Value = global::System.DBNull.Value;
            }
            ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[7].Value = ((object)(Original_blnQPayMode));
            if ((Original_strNICode1 == null)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[8].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[9].Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[8].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[9].Value = ((object)(Original_strNICode1));
            }
            if ((Original_dblSumOfdblUP2LELEarn1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[10].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[11].Value = ((object)(Original_dblSumOfdblUP2LELEarn1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[10].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[11].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblLEL2ETEarn1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[12].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[13].Value = ((object)(Original_dblSumOfdblLEL2ETEarn1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[12].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[13].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblET2UAPEarn1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[14].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[15].Value = ((object)(Original_dblSumOfdblET2UAPEarn1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[14].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[15].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblUAP2UELEarn1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[16].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[17].Value = ((object)(Original_dblSumOfdblUAP2UELEarn1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[16].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[17].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEE1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[18].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[19].Value = ((object)(Original_dblSumOfdblNIEE1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[18].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[19].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIER1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[20].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[21].Value = ((object)(Original_dblSumOfdblNIER1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[20].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[21].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRebate1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[22].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[23].Value = ((object)(Original_dblSumOfdblNIEeRebate1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[22].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[23].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRebate1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[24].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[25].Value = ((object)(Original_dblSumOfdblNIErRebate1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[24].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[25].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRefund1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[26].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[27].Value = ((object)(Original_dblSumOfdblNIEeRefund1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[26].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[27].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRefund1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[28].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[29].Value = ((object)(Original_dblSumOfdblNIErRefund1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[28].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[29].Value = global::System.DBNull.Value;
            }
            if ((Original_strSCONCOMP1 == null)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[30].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[31].Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[30].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[31].Value = ((object)(Original_strSCONCOMP1));
            }
            if ((Original_strSCONCOMPSuffix1 == null)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[32].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[33].Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[32].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[33].Value = ((object)(Original_strSCONCOMPSuffix1));
            }
            if ((Original_lngECONSCONSelection1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[34].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[35].Value = ((object)(Original_lngECONSCONSelection1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[34].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((Original_strNICode2 == null)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[36].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[37].Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[36].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[37].Value = ((object)(Original_strNICode2));
            }
            if ((Original_dblSumOfdblUP2LELEarn2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[38].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[39].Value = ((object)(Original_dblSumOfdblUP2LELEarn2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[38].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[39].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblLEL2ETEarn2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[40].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[41].Value = ((object)(Original_dblSumOfdblLEL2ETEarn2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[40].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[41].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblET2UAPEarn2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[42].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[43].Value = ((object)(Original_dblSumOfdblET2UAPEarn2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[42].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[43].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblUAP2UELEarn2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[44].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[45].Value = ((object)(Original_dblSumOfdblUAP2UELEarn2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[44].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[45].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEE2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[46].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[47].Value = ((object)(Original_dblSumOfdblNIEE2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[46].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[47].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIER2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[48].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[49].Value = ((object)(Original_dblSumOfdblNIER2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[48].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[49].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRebate2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[50].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[51].Value = ((object)(Original_dblSumOfdblNIEeRebate2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[50].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRebate2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[52].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[53].Value = ((object)(Original_dblSumOfdblNIErRebate2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[52].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[53].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRefund2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[54].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[55].Value = ((object)(Original_dblSumOfdblNIEeRefund2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[54].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[55].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRefund2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[56].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[57].Value = ((object)(Original_dblSumOfdblNIErRefund2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[56].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[57].Value = global::System.DBNull.Value;
            }
            if ((Original_strSCONCOMP2 == null)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[58].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[59].Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[58].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[59].Value = ((object)(Original_strSCONCOMP2));
            }
            if ((Original_strSCONCOMPSuffix2 == null)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[60].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[61].Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[60].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[61].Value = ((object)(Original_strSCONCOMPSuffix2));
            }
            if ((Original_lngECONSCONSelection2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[62].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[63].Value = ((object)(Original_lngECONSCONSelection2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[62].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[63].Value = global::System.DBNull.Value;
            }
            if ((Original_strNICode3 == null)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[64].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[65].Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[64].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[65].Value = ((object)(Original_strNICode3));
            }
            if ((Original_dblSumOfdblUP2LELEarn3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[66].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[67].Value = ((object)(Original_dblSumOfdblUP2LELEarn3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[66].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[67].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblLEL2ETEarn3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[68].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[69].Value = ((object)(Original_dblSumOfdblLEL2ETEarn3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[68].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[69].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblET2UAPEarn3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[70].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[71].Value = ((object)(Original_dblSumOfdblET2UAPEarn3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[70].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[71].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblUAP2UELEarn3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[72].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[73].Value = ((object)(Original_dblSumOfdblUAP2UELEarn3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[72].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[73].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEE3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[74].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[75].Value = ((object)(Original_dblSumOfdblNIEE3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[74].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[75].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIER3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[76].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[77].Value = ((object)(Original_dblSumOfdblNIER3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[76].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[77].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRebate3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[78].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[79].Value = ((object)(Original_dblSumOfdblNIEeRebate3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[78].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[79].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRebate3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[80].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[81].Value = ((object)(Original_dblSumOfdblNIErRebate3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[80].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[81].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRefund3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[82].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[83].Value = ((object)(Original_dblSumOfdblNIEeRefund3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[82].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[83].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRefund3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[84].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[85].Value = ((object)(Original_dblSumOfdblNIErRefund3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[84].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[85].Value = global::System.DBNull.Value;
            }
            if ((Original_strSCONCOMP3 == null)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[86].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[87].Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[86].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[87].Value = ((object)(Original_strSCONCOMP3));
            }
            if ((Original_strSCONCOMPSuffix3 == null)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[88].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[89].Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[88].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[89].Value = ((object)(Original_strSCONCOMPSuffix3));
            }
            if ((Original_lngECONSCONSelection3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[90].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[91].Value = ((object)(Original_lngECONSCONSelection3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[90].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[91].Value = global::System.DBNull.Value;
            }
            if ((Original_strNICode4 == null)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[92].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[93].Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[92].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[93].Value = ((object)(Original_strNICode4));
            }
            if ((Original_dblSumOfdblUP2LELEarn4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[94].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[95].Value = ((object)(Original_dblSumOfdblUP2LELEarn4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[94].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[95].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblLEL2ETEarn4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[96].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[97].Value = ((object)(Original_dblSumOfdblLEL2ETEarn4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[96].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[97].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblET2UAPEarn4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[98].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[99].Value = ((object)(Original_dblSumOfdblET2UAPEarn4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[98].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[99].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblUAP2UELEarn4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[100].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[101].Value = ((object)(Original_dblSumOfdblUAP2UELEarn4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[100].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[101].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEE4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[102].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[103].Value = ((object)(Original_dblSumOfdblNIEE4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[102].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[103].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIER4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[104].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[105].Value = ((object)(Original_dblSumOfdblNIER4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[104].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[105].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRebate4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[106].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[107].Value = ((object)(Original_dblSumOfdblNIEeRebate4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[106].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[107].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRebate4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[108].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[109].Value = ((object)(Original_dblSumOfdblNIErRebate4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[108].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[109].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIEeRefund4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[110].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[111].Value = ((object)(Original_dblSumOfdblNIEeRefund4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[110].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[111].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSumOfdblNIErRefund4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[112].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[113].Value = ((object)(Original_dblSumOfdblNIErRefund4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[112].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[113].Value = global::System.DBNull.Value;
            }
            if ((Original_strSCONCOMP4 == null)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[114].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[115].Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[114].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[115].Value = ((object)(Original_strSCONCOMP4));
            }
            if ((Original_strSCONCOMPSuffix4 == null)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[116].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[117].Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[116].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[117].Value = ((object)(Original_strSCONCOMPSuffix4));
            }
            if ((Original_lngECONSCONSelection4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[118].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[119].Value = ((object)(Original_lngECONSCONSelection4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[118].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[119].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoSecTearn1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[120].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[121].Value = ((object)(Original_dblLELtoSecTearn1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[120].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[121].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoPriTEarn1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[122].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[123].Value = ((object)(Original_dblSecTtoPriTEarn1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[122].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[123].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoUAPEarn1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[124].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[125].Value = ((object)(Original_dblPriTtoUAPEarn1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[124].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[125].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoSecTearn2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[126].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[127].Value = ((object)(Original_dblLELtoSecTearn2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[126].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[127].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoPriTEarn2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[128].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[129].Value = ((object)(Original_dblSecTtoPriTEarn2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[128].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[129].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoUAPEarn2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[130].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[131].Value = ((object)(Original_dblPriTtoUAPEarn2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[130].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[131].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoSecTearn3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[132].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[133].Value = ((object)(Original_dblLELtoSecTearn3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[132].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[133].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoPriTEarn3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[134].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[135].Value = ((object)(Original_dblSecTtoPriTEarn3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[134].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[135].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoUAPEarn3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[136].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[137].Value = ((object)(Original_dblPriTtoUAPEarn3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[136].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[137].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoSecTearn4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[138].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[139].Value = ((object)(Original_dblLELtoSecTearn4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[138].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[139].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoPriTEarn4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[140].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[141].Value = ((object)(Original_dblSecTtoPriTEarn4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[140].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[141].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoUAPEarn4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[142].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[143].Value = ((object)(Original_dblPriTtoUAPEarn4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[142].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[143].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoPriTearn1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[144].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[145].Value = ((object)(Original_dblLELtoPriTearn1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[144].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[145].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoSecTEarn1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[146].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[147].Value = ((object)(Original_dblPriTtoSecTEarn1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[146].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[147].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoUAPEarn1.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[148].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[149].Value = ((object)(Original_dblSecTtoUAPEarn1.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[148].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[149].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoPriTearn2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[150].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[151].Value = ((object)(Original_dblLELtoPriTearn2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[150].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[151].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoSecTEarn2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[152].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[153].Value = ((object)(Original_dblPriTtoSecTEarn2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[152].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[153].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoUAPEarn2.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[154].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[155].Value = ((object)(Original_dblSecTtoUAPEarn2.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[154].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[155].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoPriTearn3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[156].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[157].Value = ((object)(Original_dblLELtoPriTearn3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[156].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[157].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoSecTEarn3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[158].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[159].Value = ((object)(Original_dblPriTtoSecTEarn3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[158].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[159].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoUAPEarn3.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[160].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[161].Value = ((object)(Original_dblSecTtoUAPEarn3.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[160].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[161].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLELtoPriTearn4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[162].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[163].Value = ((object)(Original_dblLELtoPriTearn4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[162].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[163].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTtoSecTEarn4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[164].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[165].Value = ((object)(Original_dblPriTtoSecTEarn4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[164].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[165].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTtoUAPEarn4.HasValue == true)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[166].Value = ((object)(0));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[167].Value = ((object)(Original_dblSecTtoUAPEarn4.Value));
            }
            else {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[166].Value = ((object)(1));
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[167].Value = global::System.DBNull.Value;
            }
            ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[168].Value = ((object)(Original_dblSecT2UEL1));
            ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[169].Value = ((object)(Original_dblSecT2UEL2));
            ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[170].Value = ((object)(Original_dblSecT2UEL3));
            ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Parameters[171].Value = ((object)(Original_dblSecT2UEL4));
            global::System.Data.ConnectionState previousConnectionState = ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Connection.State;
            if (((((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Connection.Open();
            }
            try {
                int returnValue = ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).ExecuteNonQuery();
                return returnValue;
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    ((global::System.Data.OleDb.OleDbCommand)(this.Adapter.DeleteCommand)).Connection.Close();
                }
            }
        }
    }
}

#pragma warning restore 1591
