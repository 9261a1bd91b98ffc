/*
 * Writes one row by filling the adapter's insert command with 58 argument values, bound by
 * position, and then running it once; the method returns the count of affected rows that the
 * command reports. The two int keys and the last two doubles are always written as given. Every
 * nullable double, and the one string, becomes a database NULL when it has no value. The
 * connection is opened only if it is not already open, and it is closed afterwards only if it was
 * closed before the call. Callers must therefore keep the argument order in step with the order of
 * the command's parameter collection, because no parameter is looked up by name.
 */
namespace DORVAVO.Datasets.Standard.dstPayNITableAdapters {
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    public partial class tblPayNITableAdapter : global::System.ComponentModel.Component {
        /// <summary>
        /// Insert binds each argument to a fixed slot of InsertCommand.Parameters by index, so
        /// argument k always lands in slot k. The attributes make the debugger step over this
        /// method and mark it as the default insert method for data-source designers. If the
        /// command holds fewer than 58 parameters, indexing past the end throws before anything is
        /// executed.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(int lngFKPay, int lngFKLUNICode, global::System.Nullable<double> dblNIErRefund, global::System.Nullable<double> dblBFNIEarnings, global::System.Nullable<double> dblBFNIGrs, global::System.Nullable<double> dblBFUP2LELEarn, global::System.Nullable<double> dblBFLEL2ETEarn, global::System.Nullable<double> dblBFLEL2EeTEarn, global::System.Nullable<double> dblBFEeT2ErTEarn, global::System.Nullable<double> dblBFErT2UELEarn, global::System.Nullable<double> dblBFET2UELEarn, global::System.Nullable<double> dblBFAboveUELEarn, global::System.Nullable<double> dblBFNIEE, global::System.Nullable<double> dblBFNIER, global::System.Nullable<double> dblBFNITotal, global::System.Nullable<double> dblBFNIEeRebate, global::System.Nullable<double> dblBFNIErRebate, global::System.Nullable<double> dblBFCOutEarn, global::System.Nullable<double> dblBFCOutContributions, global::System.Nullable<double> dblNIEarnings, global::System.Nullable<double> dblNIGrs, global::System.Nullable<double> dblUP2LELEarn, global::System.Nullable<double> dblLEL2ETEarn, global::System.Nullable<double> dblLEL2EeTEarn, global::System.Nullable<double> dblEeT2ErTEarn, global::System.Nullable<double> dblErT2UELEarn, global::System.Nullable<double> dblET2UELEarn, global::System.Nullable<double> dblAboveUELEarn, global::System.Nullable<double> dblNIEE, global::System.Nullable<double> dblNIER, global::System.Nullable<double> dblNITotal, global::System.Nullable<double> dblNIEeRebate, global::System.Nullable<double> dblNIErRebate, global::System.Nullable<double> dblNIHolAmt, global::System.Nullable<double> dblCOutEarn, global::System.Nullable<double> dblCOutContributions, global::System.Nullable<double> dblNIEeRefund, string strNIRefundNICode, global::System.Nullable<double> dblBFNIErRefund, global::System.Nullable<double> dblBFNIEeRefund, global::System.Nullable<double> dblBFET2UAP, global::System.Nullable<double> dblBFUAP2UEL, global::System.Nullable<double> dblET2UAP, global::System.Nullable<double> dblUAP2UEL, global::System.Nullable<double> dblLELToSecTEarn, global::System.Nullable<double> dblSecTToPriTEarn, global::System.Nullable<double> dblPriTToUAPEarn, global::System.Nullable<double> dblBFLELToSecTEarn, global::System.Nullable<double> dblBFSecTToPriTEarn, global::System.Nullable<double> dblBFPriTToUAPEarn, global::System.Nullable<double> dblLELToPriTEarn, global::System.Nullable<double> dblPriTToSecTEarn, global::System.Nullable<double> dblSecTToUAPEarn, global::System.Nullable<double> dblBFLELToPriTEarn, global::System.Nullable<double> dblBFPriTToSecTEarn, global::System.Nullable<double> dblBFSecTToUAPEarn, double dblSecT2UEL, double dblBFSecT2UEL) {
            // Slots 0 and 1 take plain ints, so they have no NULL branch: a caller cannot leave
            // them empty, and a value of 0 is stored as 0. The cast is a no-op on an int.
            this.Adapter.InsertCommand.Parameters[0].Value = ((int)(lngFKPay));
            this.Adapter.InsertCommand.Parameters[1].Value = ((int)(lngFKLUNICode));
            // Every nullable argument follows this pattern. If it has a value, the unwrapped
            // double is written; if not, DBNull.Value is written, which is how ADO.NET parameters
            // carry a database NULL. For example, dblNIErRefund = 12.5 puts 12.5 in slot 2, and
            // dblNIErRefund = null puts NULL there.
            if ((dblNIErRefund.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[2].Value = ((double)(dblNIErRefund.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            // Slots 3 through 18 take the BF-prefixed arguments in a fixed sequence. Slots 19
            // through 35 later repeat that sequence for the unprefixed arguments, with one extra
            // entry added.
            if ((dblBFNIEarnings.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[3].Value = ((double)(dblBFNIEarnings.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            // This is the same HasValue test as the other slots. A value of 0.0 is a real value
            // here and is stored as 0, not as NULL.
            if ((dblBFNIGrs.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[4].Value = ((double)(dblBFNIGrs.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            // Slots 5 through 11 hold the seven BF earnings-band arguments, in the order in which
            // they appear in the parameter list.
            if ((dblBFUP2LELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[5].Value = ((double)(dblBFUP2LELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            if ((dblBFLEL2ETEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[6].Value = ((double)(dblBFLEL2ETEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[6].Value = global::System.DBNull.Value;
            }
            if ((dblBFLEL2EeTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[7].Value = ((double)(dblBFLEL2EeTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[7].Value = global::System.DBNull.Value;
            }
            if ((dblBFEeT2ErTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[8].Value = ((double)(dblBFEeT2ErTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[8].Value = global::System.DBNull.Value;
            }
            // Each branch writes to the slot that matches the argument's place in the signature.
            // Moving one argument without moving its index would silently store the value in
            // another column.
            if ((dblBFErT2UELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[9].Value = ((double)(dblBFErT2UELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[9].Value = global::System.DBNull.Value;
            }
            if ((dblBFET2UELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[10].Value = ((double)(dblBFET2UELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[10].Value = global::System.DBNull.Value;
            }
            if ((dblBFAboveUELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[11].Value = ((double)(dblBFAboveUELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            // Slots 12 through 14 take dblBFNIEE, dblBFNIER and dblBFNITotal in that order.
            // Nothing here checks that the total equals the sum of the other two, so any
            // combination, including NULLs, is accepted.
            if ((dblBFNIEE.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[12].Value = ((double)(dblBFNIEE.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIER.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[13].Value = ((double)(dblBFNIER.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            if ((dblBFNITotal.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[14].Value = ((double)(dblBFNITotal.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            // Slots 15 and 16 take the two BF rebate arguments. Slots 17 and 18 then take the two
            // BF COut arguments.
            if ((dblBFNIEeRebate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[15].Value = ((double)(dblBFNIEeRebate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIErRebate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[16].Value = ((double)(dblBFNIErRebate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            if ((dblBFCOutEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[17].Value = ((double)(dblBFCOutEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            if ((dblBFCOutContributions.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[18].Value = ((double)(dblBFCOutContributions.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            // From here on the unprefixed arguments follow the order of slots 3 to 18.
            // dblNIEarnings goes to 19, which is the BF slot plus 16.
            if ((dblNIEarnings.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[19].Value = ((double)(dblNIEarnings.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            if ((dblNIGrs.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[20].Value = ((double)(dblNIGrs.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            // The earnings-band slots 21 through 27 mirror BF slots 5 through 11 one for one. For
            // example, dblUP2LELEarn goes to slot 21 and dblBFUP2LELEarn goes to slot 5.
            if ((dblUP2LELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[21].Value = ((double)(dblUP2LELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            if ((dblLEL2ETEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[22].Value = ((double)(dblLEL2ETEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            if ((dblLEL2EeTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[23].Value = ((double)(dblLEL2EeTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            if ((dblEeT2ErTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[24].Value = ((double)(dblEeT2ErTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            if ((dblErT2UELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[25].Value = ((double)(dblErT2UELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            if ((dblET2UELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[26].Value = ((double)(dblET2UELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            if ((dblAboveUELEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[27].Value = ((double)(dblAboveUELEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            // Slots 28 through 30 mirror BF slots 12 through 14. As there, no total is computed or
            // checked, and each value is written independently.
            if ((dblNIEE.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[28].Value = ((double)(dblNIEE.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            if ((dblNIER.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[29].Value = ((double)(dblNIER.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            if ((dblNITotal.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[30].Value = ((double)(dblNITotal.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            // Slots 31 and 32 take the current rebate arguments and mirror BF slots 15 and 16.
            if ((dblNIEeRebate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[31].Value = ((double)(dblNIEeRebate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            if ((dblNIErRebate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[32].Value = ((double)(dblNIErRebate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            // dblNIHolAmt in slot 33 has no BF counterpart. Because of it, the two COut arguments
            // that follow sit at 34 and 35, which is the BF slot plus 17 rather than plus 16.
            if ((dblNIHolAmt.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[33].Value = ((double)(dblNIHolAmt.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            if ((dblCOutEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[34].Value = ((double)(dblCOutEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((dblCOutContributions.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[35].Value = ((double)(dblCOutContributions.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            // The employee refund goes to slot 36, far from the employer refund in slot 2. The
            // signature order alone decides where each value lands, not any grouping of related
            // values.
            if ((dblNIEeRefund.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[36].Value = ((double)(dblNIEeRefund.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            // The one string argument is tested for null instead of HasValue. Only null becomes a
            // database NULL, so an empty string is stored as an empty string.
            if ((strNIRefundNICode == null)) {
                this.Adapter.InsertCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[37].Value = ((string)(strNIRefundNICode));
            }
            // Slots 38 and 39 take the BF refund arguments, employer first and then employee. This
            // is the reverse of the current refunds, which sit at slots 2 and 36.
            if ((dblBFNIErRefund.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[38].Value = ((double)(dblBFNIErRefund.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[38].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIEeRefund.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[39].Value = ((double)(dblBFNIEeRefund.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[39].Value = global::System.DBNull.Value;
            }
            // Slots 40 and 41 hold the BF pair and slots 42 and 43 the current pair. So here the
            // BF values come before the current ones, unlike the ordering in slots 3 to 35.
            if ((dblBFET2UAP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[40].Value = ((double)(dblBFET2UAP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            if ((dblBFUAP2UEL.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[41].Value = ((double)(dblBFUAP2UEL.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            if ((dblET2UAP.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[42].Value = ((double)(dblET2UAP.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            if ((dblUAP2UEL.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[43].Value = ((double)(dblUAP2UEL.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            // Slots 44 through 55 come in four blocks of three: current values at 44 to 46, BF at
            // 47 to 49, current at 50 to 52 and BF at 53 to 55. Each BF slot is the current slot
            // plus 3.
            if ((dblLELToSecTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[44].Value = ((double)(dblLELToSecTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            if ((dblSecTToPriTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[45].Value = ((double)(dblSecTToPriTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            if ((dblPriTToUAPEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[46].Value = ((double)(dblPriTToUAPEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            // This starts the BF block that matches current slots 44 to 46. dblBFLELToSecTEarn
            // goes to 47, which is 44 + 3.
            if ((dblBFLELToSecTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[47].Value = ((double)(dblBFLELToSecTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[47].Value = global::System.DBNull.Value;
            }
            if ((dblBFSecTToPriTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[48].Value = ((double)(dblBFSecTToPriTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[48].Value = global::System.DBNull.Value;
            }
            if ((dblBFPriTToUAPEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[49].Value = ((double)(dblBFPriTToUAPEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            // The second current block puts the band names in a different order from 44 to 46. So
            // slot 50 takes dblLELToPriTEarn, not a SecT value.
            if ((dblLELToPriTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[50].Value = ((double)(dblLELToPriTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[50].Value = global::System.DBNull.Value;
            }
            if ((dblPriTToSecTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[51].Value = ((double)(dblPriTToSecTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((dblSecTToUAPEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[52].Value = ((double)(dblSecTToUAPEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            // This is the last BF block, slots 53 to 55. It matches current slots 50 to 52 in the
            // same order.
            if ((dblBFLELToPriTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[53].Value = ((double)(dblBFLELToPriTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[53].Value = global::System.DBNull.Value;
            }
            if ((dblBFPriTToSecTEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[54].Value = ((double)(dblBFPriTToSecTEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((dblBFSecTToUAPEarn.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[55].Value = ((double)(dblBFSecTToUAPEarn.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            // The last two arguments are plain doubles, not nullable ones, so they have no NULL
            // branch. Every insert stores a number in slots 56 and 57, and a caller that has no
            // figure must pass one anyway, for example 0. The double casts change nothing.
            this.Adapter.InsertCommand.Parameters[56].Value = ((double)(dblSecT2UEL));
            this.Adapter.InsertCommand.Parameters[57].Value = ((double)(dblBFSecT2UEL));
            // The state is captured before any Open call. This lets the finally block tell a
            // connection this method opened apart from one the caller already had open.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            // ConnectionState is tested with a bitwise AND because it is a flags enum. For
            // example, Closed (0) & Open gives 0, so the connection is opened, while Open & Open
            // gives Open, so nothing is done. If InsertCommand.Connection is null, this line
            // throws before anything is sent.
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                // The connection is opened only for this one command. On return,
                // previousConnectionState is still Closed, so the finally block will close it
                // again.
                this.Adapter.InsertCommand.Connection.Open();
            }
            // returnValue is assigned only inside the try block. If ExecuteNonQuery throws, the
            // exception passes through the finally block, and nothing is returned.
            int returnValue;
            try {
                // ExecuteNonQuery runs the insert and returns the count of affected rows that the
                // provider reports. This method passes that count back without checking it.
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                // The connection is closed only if it was Closed on entry. A connection the caller
                // opened, for example to group several inserts, is left open, and this holds even
                // when the insert throws.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            // This returns the row count from the database unchanged. Callers that need to know
            // the insert happened must check this value themselves.
            return returnValue;
        }
    }
}
