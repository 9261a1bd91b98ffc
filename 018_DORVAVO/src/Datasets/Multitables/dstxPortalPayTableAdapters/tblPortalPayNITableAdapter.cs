/*
 * Saves one row through a table adapter component. Its Insert method copies each of its 57
 * arguments, in signature order, into the matching position of the adapter's InsertCommand
 * parameter collection, then runs that command once. Any argument the caller leaves null goes in
 * as DBNull.Value, so the command receives SQL NULL for it. The connection is shared with the
 * command: Insert opens it only when it is not already open, and after execution closes it only if
 * it was Closed on entry, leaving a caller-opened connection as it found it. The result is the
 * affected-row count that ExecuteNonQuery reports.
 */
namespace DORVAVO.Datasets.Multitables.dstxPortalPayTableAdapters {
    
    
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    public partial class tblPortalPayNITableAdapter : global::System.ComponentModel.Component {

        /// <summary>
        /// DebuggerNonUserCode makes the debugger step over this method by default.
        /// DataObjectMethod with Insert and true marks it as the default insert method, which data
        /// source designers and controls such as ObjectDataSource discover by reflection.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(global::System.Nullable<int> lngWFKPay, global::System.Nullable<int> lngFKPay, global::System.Nullable<int> lngFKLUNICode, global::System.Nullable<double> dblNIErRefund, global::System.Nullable<double> dblBFNIEarnings, global::System.Nullable<double> dblBFNIGrs, global::System.Nullable<double> dblBFUP2LELEarn, global::System.Nullable<double> dblBFLEL2ETEarn, global::System.Nullable<double> dblBFLEL2EeTEarn, global::System.Nullable<double> dblBFEeT2ErTEarn, global::System.Nullable<double> dblBFErT2UELEarn, global::System.Nullable<double> dblBFET2UELEarn, global::System.Nullable<double> dblBFAboveUELEarn, global::System.Nullable<double> dblBFNIEE, global::System.Nullable<double> dblBFNIER, global::System.Nullable<double> dblBFNITotal, global::System.Nullable<double> dblBFNIEeRebate, global::System.Nullable<double> dblBFNIErRebate, global::System.Nullable<double> dblBFCOutEarn, global::System.Nullable<double> dblBFCOutContributions, global::System.Nullable<double> dblNIEarnings, global::System.Nullable<double> dblNIGrs, global::System.Nullable<double> dblUP2LELEarn, global::System.Nullable<double> dblLEL2ETEarn, global::System.Nullable<double> dblLEL2EeTEarn, global::System.Nullable<double> dblEeT2ErTEarn, global::System.Nullable<double> dblErT2UELEarn, global::System.Nullable<double> dblET2UELEarn, global::System.Nullable<double> dblAboveUELEarn, global::System.Nullable<double> dblNIEE, global::System.Nullable<double> dblNIER, global::System.Nullable<double> dblNITotal, global::System.Nullable<double> dblNIEeRebate, global::System.Nullable<double> dblNIErRebate, global::System.Nullable<double> dblNIHolAmt, global::System.Nullable<double> dblCOutEarn, global::System.Nullable<double> dblCOutContributions, global::System.Nullable<double> dblNIEeRefund, string strNIRefundNICode, global::System.Nullable<double> dblBFNIEeRefund, global::System.Nullable<double> dblBFNIErRefund, global::System.Nullable<double> dblBFET2UAP, global::System.Nullable<double> dblBFUAP2UEL, global::System.Nullable<double> dblET2UAP, global::System.Nullable<double> dblUAP2UEL, global::System.Nullable<double> dblLELToSecTEarn, global::System.Nullable<double> dblSecTToPriTEarn, global::System.Nullable<double> dblPriTToUAPEarn, global::System.Nullable<double> dblBFLELToSecTEarn, global::System.Nullable<double> dblBFSecTToPriTEarn, global::System.Nullable<double> dblBFPriTToUAPEarn, global::System.Nullable<double> dblLELToPriTEarn, global::System.Nullable<double> dblPriTToSecTEarn, global::System.Nullable<double> dblSecTToUAPEarn, global::System.Nullable<double> dblBFLELToPriTEarn, global::System.Nullable<double> dblBFPritToSecTEarn, global::System.Nullable<double> dblBFSecTToUAPEarn) {
            // Every nullable argument follows this pattern: with a value, the unwrapped value is
            // stored; with no value, DBNull.Value is stored. ADO.NET treats a parameter whose
            // Value is null as not supplied rather than as SQL NULL.
            if ((lngWFKPay.HasValue == true)) {
                // The cast to int only restates the argument's type, so the value is boxed into
                // the parameter's object Value unchanged.
                this.Adapter.InsertCommand.Parameters[0].Value = ((int)(lngWFKPay.Value));
            }
            else {
                // Both branches write the parameter, so no value left from an earlier Insert call
                // on the same command carries over into this row.
                this.Adapter.InsertCommand.Parameters[0].Value = global::System.DBNull.Value;
            }
            // Index 1 takes lngFKPay; with indexes 0 and 2, these are the only three integer
            // parameters, and everything after them is a double or the single string.
            if ((lngFKPay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[1].Value = ((int)(lngFKPay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            // lngFKLUNICode at index 2 is the last int, and a missing value here stores SQL NULL
            // exactly as for indexes 0 and 1.
            if ((lngFKLUNICode.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[2].Value = ((int)(lngFKLUNICode.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            // From index 3 onward every value is a double except the string at index 38. The
            // double is passed without rounding, so whatever fractional digits the caller supplies
            // reach the command as they are.
            if ((dblNIErRefund.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[3].Value = ((double)(dblNIErRefund.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            // Indexes 4 through 19 take the BF-prefixed amounts, and their unprefixed counterparts
            // sit later in the list. For example, dblBFNIEarnings is here at index 4 and
            // dblNIEarnings is at index 20.
            if ((dblBFNIEarnings.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[4].Value = ((double)(dblBFNIEarnings.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIGrs.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[5].Value = ((double)(dblBFNIGrs.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            if ((dblBFUP2LELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[6].Value = ((double)(dblBFUP2LELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[6].Value = global::System.DBNull.Value;
            }
            if ((dblBFLEL2ETEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[7].Value = ((double)(dblBFLEL2ETEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[7].Value = global::System.DBNull.Value;
            }
            if ((dblBFLEL2EeTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[8].Value = ((double)(dblBFLEL2EeTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[8].Value = global::System.DBNull.Value;
            }
            if ((dblBFEeT2ErTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[9].Value = ((double)(dblBFEeT2ErTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[9].Value = global::System.DBNull.Value;
            }
            if ((dblBFErT2UELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[10].Value = ((double)(dblBFErT2UELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[10].Value = global::System.DBNull.Value;
            }
            if ((dblBFET2UELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[11].Value = ((double)(dblBFET2UELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            if ((dblBFAboveUELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[12].Value = ((double)(dblBFAboveUELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIEE.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[13].Value = ((double)(dblBFNIEE.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIER.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[14].Value = ((double)(dblBFNIER.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            if ((dblBFNITotal.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[15].Value = ((double)(dblBFNITotal.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIEeRebate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[16].Value = ((double)(dblBFNIEeRebate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIErRebate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[17].Value = ((double)(dblBFNIErRebate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            if ((dblBFCOutEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[18].Value = ((double)(dblBFCOutEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            if ((dblBFCOutContributions.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[19].Value = ((double)(dblBFCOutContributions.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            // Indexes 20 through 36 hold the unprefixed amounts in the same relative order as the
            // BF block at 4 through 19. The exception is dblNIHolAmt at index 34, which has no BF
            // partner in that block.
            if ((dblNIEarnings.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[20].Value = ((double)(dblNIEarnings.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            if ((dblNIGrs.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[21].Value = ((double)(dblNIGrs.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            if ((dblUP2LELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[22].Value = ((double)(dblUP2LELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            if ((dblLEL2ETEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[23].Value = ((double)(dblLEL2ETEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            if ((dblLEL2EeTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[24].Value = ((double)(dblLEL2EeTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            if ((dblEeT2ErTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[25].Value = ((double)(dblEeT2ErTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            if ((dblErT2UELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[26].Value = ((double)(dblErT2UELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            if ((dblET2UELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[27].Value = ((double)(dblET2UELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            if ((dblAboveUELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[28].Value = ((double)(dblAboveUELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            // dblNIEE, dblNIER and dblNITotal go to indexes 29 to 31. The method stores each as
            // given and checks no relation between them or between any other arguments.
            if ((dblNIEE.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[29].Value = ((double)(dblNIEE.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            if ((dblNIER.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[30].Value = ((double)(dblNIER.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            if ((dblNITotal.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[31].Value = ((double)(dblNITotal.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            if ((dblNIEeRebate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[32].Value = ((double)(dblNIEeRebate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            if ((dblNIErRebate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[33].Value = ((double)(dblNIErRebate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            if ((dblNIHolAmt.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[34].Value = ((double)(dblNIHolAmt.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((dblCOutEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[35].Value = ((double)(dblCOutEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((dblCOutContributions.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[36].Value = ((double)(dblCOutContributions.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            // dblNIEeRefund lands at index 37, far from dblNIErRefund at index 3, so the two
            // refund amounts must be matched by position, not by where they look related in the
            // list.
            if ((dblNIEeRefund.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[37].Value = ((double)(dblNIEeRefund.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            // The string argument is the only reference-type parameter, so the test is on null
            // rather than HasValue. Only null becomes DBNull; any other string, including an empty
            // one, is stored unchanged.
            if ((strNIRefundNICode == null)) {
                this.Adapter.InsertCommand.Parameters[38].Value = global::System.DBNull.Value;
            }
            else {
                // The explicit string cast restates the declared type, and the reference is stored
                // directly as the parameter's Value.
                this.Adapter.InsertCommand.Parameters[38].Value = ((string)(strNIRefundNICode));
            }
            // Indexes 39 and 40 carry the BF refund amounts, placed after the string rather than
            // beside the BF block at 4 through 19.
            if ((dblBFNIEeRefund.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[39].Value = ((double)(dblBFNIEeRefund.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[39].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIErRefund.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[40].Value = ((double)(dblBFNIErRefund.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            // Indexes 41 to 44 hold the UAP-named amounts in two pairs: dblBFET2UAP and
            // dblBFUAP2UEL first, then dblET2UAP and dblUAP2UEL.
            if ((dblBFET2UAP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[41].Value = ((double)(dblBFET2UAP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            if ((dblBFUAP2UEL.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[42].Value = ((double)(dblBFUAP2UEL.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            if ((dblET2UAP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[43].Value = ((double)(dblET2UAP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            if ((dblUAP2UEL.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[44].Value = ((double)(dblUAP2UEL.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            // Indexes 45 to 50 go in threes: three unprefixed LEL, SecT and PriT amounts, then
            // their three BF counterparts in the same order.
            if ((dblLELToSecTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[45].Value = ((double)(dblLELToSecTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            if ((dblSecTToPriTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[46].Value = ((double)(dblSecTToPriTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            if ((dblPriTToUAPEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[47].Value = ((double)(dblPriTToUAPEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[47].Value = global::System.DBNull.Value;
            }
            if ((dblBFLELToSecTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[48].Value = ((double)(dblBFLELToSecTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[48].Value = global::System.DBNull.Value;
            }
            if ((dblBFSecTToPriTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[49].Value = ((double)(dblBFSecTToPriTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            if ((dblBFPriTToUAPEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[50].Value = ((double)(dblBFPriTToUAPEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[50].Value = global::System.DBNull.Value;
            }
            // Indexes 51 to 56 follow the same layout with the PriT and SecT steps swapped:
            // dblLELToPriTEarn, dblPriTToSecTEarn and dblSecTToUAPEarn, then the BF trio at 54 to
            // 56.
            if ((dblLELToPriTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[51].Value = ((double)(dblLELToPriTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((dblPriTToSecTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[52].Value = ((double)(dblPriTToSecTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            if ((dblSecTToUAPEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[53].Value = ((double)(dblSecTToUAPEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[53].Value = global::System.DBNull.Value;
            }
            if ((dblBFLELToPriTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[54].Value = ((double)(dblBFLELToPriTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((dblBFPritToSecTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[55].Value = ((double)(dblBFPritToSecTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            // Index 56 is the last parameter, so the InsertCommand must hold at least 57
            // parameters. A shorter collection throws at the first missing index, before the
            // connection is touched.
            if ((dblBFSecTToUAPEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[56].Value = ((double)(dblBFSecTToUAPEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[56].Value = global::System.DBNull.Value;
            }
            // The state is captured before any Open call so the finally block can tell whether
            // this method or the caller opened the connection.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            // ConnectionState is a flags enum, so the Open bit is masked out. Any state lacking
            // that bit, such as Closed, leads to an Open call, while an already open connection is
            // used as is.
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                // Opening here lets Insert work with a closed connection. If Open throws, the
                // method leaves before the try, so no close is attempted.
                this.Adapter.InsertCommand.Connection.Open();
            }
            // Declared outside the try so the value assigned inside it can be returned after the
            // finally block runs.
            int returnValue;
            try {
                // ExecuteNonQuery runs the insert on the connection and any transaction the
                // command already carries, and returns the affected-row count reported by the
                // provider.
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                // Only a connection found Closed is closed again, whether the insert succeeded or
                // threw. A connection the caller had open stays open, so a caller can run several
                // inserts on one open connection and close it afterward.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            // Reached only when ExecuteNonQuery did not throw; on failure the exception propagates
            // after the finally block and nothing is returned.
            return returnValue;
        }

    }
}
