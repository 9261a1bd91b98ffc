/*
 * Writes one set of values to the database through the adapter's UpdateCommand: it fills that
 * command's parameters 0 through 171 strictly by position, then executes it once. Slots 0 to 57
 * carry the new values. Slots 58 to 170 carry the original values, and slot 171 carries
 * lngPKPayNI, so the caller must pass both the edited and the before-edit state. Each nullable
 * original takes two slots, a 0/1 flag followed by the value or DBNull, so a null original can be
 * told apart from a stored number. The connection is opened only if it is not already open, and
 * afterwards it is closed only if it started out closed, so a connection the caller opened is left
 * as it was found.
 */
namespace DORVAVO.Datasets.Standard.dstPayNITableAdapters {
    
    
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public partial class tblPayNITableAdapter : global::System.ComponentModel.Component {
        /// <summary>
        /// Returns the count that ExecuteNonQuery reports, and lets any provider exception pass
        /// through to the caller. A result of 0 is not turned into an exception here, so a caller
        /// that uses the originals to detect a changed record must check the count itself. Every
        /// argument is placed by index, not by name, so the argument order must match the command's
        /// parameter order exactly. Adding a column means shifting every later index, both in the
        /// new-value block and in the flag/value block of originals.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(int lngFKPay, int lngFKLUNICode, System.Nullable<double> dblNIErRefund, System.Nullable<double> dblBFNIEarnings, System.Nullable<double> dblBFNIGrs, System.Nullable<double> dblBFUP2LELEarn, System.Nullable<double> dblBFLEL2ETEarn, System.Nullable<double> dblBFLEL2EeTEarn, System.Nullable<double> dblBFEeT2ErTEarn, System.Nullable<double> dblBFErT2UELEarn, System.Nullable<double> dblBFET2UELEarn, System.Nullable<double> dblBFAboveUELEarn, System.Nullable<double> dblBFNIEE, System.Nullable<double> dblBFNIER, System.Nullable<double> dblBFNITotal, System.Nullable<double> dblBFNIEeRebate, System.Nullable<double> dblBFNIErRebate, System.Nullable<double> dblBFCOutEarn, System.Nullable<double> dblBFCOutContributions, System.Nullable<double> dblNIEarnings, System.Nullable<double> dblNIGrs, System.Nullable<double> dblUP2LELEarn, System.Nullable<double> dblLEL2ETEarn, System.Nullable<double> dblLEL2EeTEarn, System.Nullable<double> dblEeT2ErTEarn, System.Nullable<double> dblErT2UELEarn, System.Nullable<double> dblET2UELEarn, System.Nullable<double> dblAboveUELEarn, System.Nullable<double> dblNIEE, System.Nullable<double> dblNIER, System.Nullable<double> dblNITotal, System.Nullable<double> dblNIEeRebate, System.Nullable<double> dblNIErRebate, System.Nullable<double> dblNIHolAmt, System.Nullable<double> dblCOutEarn, System.Nullable<double> dblCOutContributions, System.Nullable<double> dblNIEeRefund, string strNIRefundNICode, System.Nullable<double> dblBFNIErRefund, System.Nullable<double> dblBFNIEeRefund, System.Nullable<double> dblBFET2UAP, System.Nullable<double> dblBFUAP2UEL, System.Nullable<double> dblET2UAP, System.Nullable<double> dblUAP2UEL, System.Nullable<double> dblLELToSecTEarn, System.Nullable<double> dblSecTToPriTEarn, System.Nullable<double> dblPriTToUAPEarn, System.Nullable<double> dblBFLELToSecTEarn, System.Nullable<double> dblBFSecTToPriTEarn, System.Nullable<double> dblBFPriTToUAPEarn, System.Nullable<double> dblLELToPriTEarn, System.Nullable<double> dblPriTToSecTEarn, System.Nullable<double> dblSecTToUAPEarn, System.Nullable<double> dblBFLELToPriTEarn, System.Nullable<double> dblBFPriTToSecTEarn, System.Nullable<double> dblBFSecTToUAPEarn, double dblSecT2UEL, double dblBFSecT2UEL, int Original_lngPKPayNI, int Original_lngFKPay, int Original_lngFKLUNICode, System.Nullable<double> Original_dblNIErRefund, System.Nullable<double> Original_dblBFNIEarnings, System.Nullable<double> Original_dblBFNIGrs, System.Nullable<double> Original_dblBFUP2LELEarn, System.Nullable<double> Original_dblBFLEL2ETEarn, System.Nullable<double> Original_dblBFLEL2EeTEarn, System.Nullable<double> Original_dblBFEeT2ErTEarn, System.Nullable<double> Original_dblBFErT2UELEarn, System.Nullable<double> Original_dblBFET2UELEarn, System.Nullable<double> Original_dblBFAboveUELEarn, System.Nullable<double> Original_dblBFNIEE, System.Nullable<double> Original_dblBFNIER, System.Nullable<double> Original_dblBFNITotal, System.Nullable<double> Original_dblBFNIEeRebate, System.Nullable<double> Original_dblBFNIErRebate, System.Nullable<double> Original_dblBFCOutEarn, System.Nullable<double> Original_dblBFCOutContributions, System.Nullable<double> Original_dblNIEarnings, System.Nullable<double> Original_dblNIGrs, System.Nullable<double> Original_dblUP2LELEarn, System.Nullable<double> Original_dblLEL2ETEarn, System.Nullable<double> Original_dblLEL2EeTEarn, System.Nullable<double> Original_dblEeT2ErTEarn, System.Nullable<double> Original_dblErT2UELEarn, System.Nullable<double> Original_dblET2UELEarn, System.Nullable<double> Original_dblAboveUELEarn, System.Nullable<double> Original_dblNIEE, System.Nullable<double> Original_dblNIER, System.Nullable<double> Original_dblNITotal, System.Nullable<double> Original_dblNIEeRebate, System.Nullable<double> Original_dblNIErRebate, System.Nullable<double> Original_dblNIHolAmt, System.Nullable<double> Original_dblCOutEarn, System.Nullable<double> Original_dblCOutContributions, System.Nullable<double> Original_dblNIEeRefund, string Original_strNIRefundNICode, System.Nullable<double> Original_dblBFNIErRefund, System.Nullable<double> Original_dblBFNIEeRefund, System.Nullable<double> Original_dblBFET2UAP, System.Nullable<double> Original_dblBFUAP2UEL, System.Nullable<double> Original_dblET2UAP, System.Nullable<double> Original_dblUAP2UEL, System.Nullable<double> Original_dblLELToSecTEarn, System.Nullable<double> Original_dblSecTToPriTEarn, System.Nullable<double> Original_dblPriTToUAPEarn, System.Nullable<double> Original_dblBFLELToSecTEarn, System.Nullable<double> Original_dblBFSecTToPriTEarn, System.Nullable<double> Original_dblBFPriTToUAPEarn, System.Nullable<double> Original_dblLELToPriTEarn, System.Nullable<double> Original_dblPriTToSecTEarn, System.Nullable<double> Original_dblSecTToUAPEarn, System.Nullable<double> Original_dblBFLELToPriTEarn, System.Nullable<double> Original_dblBFPriTToSecTEarn, System.Nullable<double> Original_dblBFSecTToUAPEarn, double Original_dblSecT2UEL, double Original_dblBFSecT2UEL, int lngPKPayNI) {
            // The two int foreign keys go straight into slots 0 and 1. A plain int can never be
            // null, so these slots need no DBNull branch, and the cast only boxes the value into
            // the parameter.
            this.Adapter.UpdateCommand.Parameters[0].Value = ((int)(lngFKPay));
            this.Adapter.UpdateCommand.Parameters[1].Value = ((int)(lngFKLUNICode));
            // From here up to slot 55, every nullable double uses the same shape: HasValue writes
            // the double, otherwise DBNull.Value is written. A value's slot is 2 plus its position
            // among the nullable new values, counting strNIRefundNICode as one of them. For
            // example, dblNIErRefund is position 0 and lands in slot 2.
            if ((dblNIErRefund.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[2].Value = ((double)(dblNIErRefund.Value));
            }
            else {
                // DBNull.Value is how ADO.NET sends SQL NULL. Writing it keeps "no value" distinct
                // from 0.0, which the HasValue branch would store as an ordinary number.
                this.Adapter.UpdateCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            // Slots 3 to 18 hold the sixteen BF-prefixed values. The same names without the prefix
            // appear later, in slots 19 to 35, in the same order. For example, dblBFNIEarnings in
            // slot 3 matches dblNIEarnings in slot 19, an offset of 16.
            if ((dblBFNIEarnings.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[3].Value = ((double)(dblBFNIEarnings.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIGrs.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[4].Value = ((double)(dblBFNIGrs.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            // dblBFUP2LELEarn in slot 5 pairs with dblUP2LELEarn in slot 21. Mixing up two
            // neighbouring BF slots would silently store one column's figure in another, because
            // nothing here checks names.
            if ((dblBFUP2LELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[5].Value = ((double)(dblBFUP2LELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            if ((dblBFLEL2ETEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[6].Value = ((double)(dblBFLEL2ETEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[6].Value = global::System.DBNull.Value;
            }
            if ((dblBFLEL2EeTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[7].Value = ((double)(dblBFLEL2EeTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[7].Value = global::System.DBNull.Value;
            }
            if ((dblBFEeT2ErTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[8].Value = ((double)(dblBFEeT2ErTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[8].Value = global::System.DBNull.Value;
            }
            // dblBFErT2UELEarn in slot 9 and dblBFET2UELEarn in slot 10 differ by one letter.
            // Their unprefixed twins sit at 25 and 26, so keep both pairs in step when reordering.
            if ((dblBFErT2UELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[9].Value = ((double)(dblBFErT2UELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[9].Value = global::System.DBNull.Value;
            }
            if ((dblBFET2UELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[10].Value = ((double)(dblBFET2UELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[10].Value = global::System.DBNull.Value;
            }
            if ((dblBFAboveUELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[11].Value = ((double)(dblBFAboveUELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            // The BF contribution figures start at slot 12 with dblBFNIEE, followed by NIER and
            // NITotal in 13 and 14. Nothing in this method checks that the total equals any sum of
            // the parts; each value is written exactly as passed.
            if ((dblBFNIEE.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[12].Value = ((double)(dblBFNIEE.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIER.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[13].Value = ((double)(dblBFNIER.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            if ((dblBFNITotal.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[14].Value = ((double)(dblBFNITotal.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIEeRebate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[15].Value = ((double)(dblBFNIEeRebate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIErRebate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[16].Value = ((double)(dblBFNIErRebate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            // dblBFCOutEarn in slot 17 matches dblCOutEarn in slot 34, an offset of 17 rather than
            // 16. The extra step comes from dblNIHolAmt, which occupies slot 33 in the unprefixed
            // run and has no BF counterpart.
            if ((dblBFCOutEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[17].Value = ((double)(dblBFCOutEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            if ((dblBFCOutContributions.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[18].Value = ((double)(dblBFCOutContributions.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            // The unprefixed run starts here at slot 19 and ends at slot 35, which makes seventeen
            // values against sixteen in the BF run. The single extra value is dblNIHolAmt at slot
            // 33, so offsets between matching columns change after it.
            if ((dblNIEarnings.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[19].Value = ((double)(dblNIEarnings.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            if ((dblNIGrs.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[20].Value = ((double)(dblNIGrs.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            if ((dblUP2LELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[21].Value = ((double)(dblUP2LELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            if ((dblLEL2ETEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[22].Value = ((double)(dblLEL2ETEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            if ((dblLEL2EeTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[23].Value = ((double)(dblLEL2EeTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            if ((dblEeT2ErTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[24].Value = ((double)(dblEeT2ErTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            if ((dblErT2UELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[25].Value = ((double)(dblErT2UELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            if ((dblET2UELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[26].Value = ((double)(dblET2UELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            if ((dblAboveUELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[27].Value = ((double)(dblAboveUELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            // dblNIEE in slot 28 is the unprefixed twin of dblBFNIEE in slot 12, an offset of 16.
            // That offset holds for every column up to dblNIErRebate in slot 32.
            if ((dblNIEE.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[28].Value = ((double)(dblNIEE.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            if ((dblNIER.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[29].Value = ((double)(dblNIER.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            if ((dblNITotal.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[30].Value = ((double)(dblNITotal.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            if ((dblNIEeRebate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[31].Value = ((double)(dblNIEeRebate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            if ((dblNIErRebate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[32].Value = ((double)(dblNIErRebate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            // dblNIHolAmt is the only unprefixed value in slots 19 to 35 without a BF twin among
            // the arguments. Every slot after it is therefore one further from its BF counterpart
            // than the slots before it.
            if ((dblNIHolAmt.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[33].Value = ((double)(dblNIHolAmt.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            if ((dblCOutEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[34].Value = ((double)(dblCOutEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            // dblCOutContributions closes the unprefixed run at slot 35. Its BF twin is in slot
            // 18, 17 places earlier.
            if ((dblCOutContributions.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[35].Value = ((double)(dblCOutContributions.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            // Slots 36 to 39 hold the refund group. Unlike the two runs above, this group does not
            // follow one prefix order: NIErRefund already sits at slot 2, NIEeRefund is here, and
            // the two BF refunds follow in 38 and 39.
            if ((dblNIEeRefund.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[36].Value = ((double)(dblNIEeRefund.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            // The null test comes first here because a string is a reference, not a Nullable. Only
            // a null reference becomes DBNull; any other string is written exactly as given, with
            // no trimming or length check in this method.
            if ((strNIRefundNICode == null)) {
                this.Adapter.UpdateCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[37].Value = ((string)(strNIRefundNICode));
            }
            // dblBFNIErRefund in slot 38 is the BF twin of dblNIErRefund in slot 2. It is the
            // widest gap between matching columns in this method, 36 slots.
            if ((dblBFNIErRefund.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[38].Value = ((double)(dblBFNIErRefund.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[38].Value = global::System.DBNull.Value;
            }
            if ((dblBFNIEeRefund.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[39].Value = ((double)(dblBFNIEeRefund.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[39].Value = global::System.DBNull.Value;
            }
            // Slots 40 to 43 put the two BF values before their unprefixed twins: BFET2UAP and
            // BFUAP2UEL come first, then ET2UAP and UAP2UEL. So the offset between twins here is
            // +2, not the +16 or +17 used earlier.
            if ((dblBFET2UAP.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[40].Value = ((double)(dblBFET2UAP.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            if ((dblBFUAP2UEL.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[41].Value = ((double)(dblBFUAP2UEL.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            // dblET2UAP in slot 42 pairs with dblBFET2UAP in slot 40. dblUAP2UEL in slot 43 pairs
            // with dblBFUAP2UEL in slot 41.
            if ((dblET2UAP.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[42].Value = ((double)(dblET2UAP.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            if ((dblUAP2UEL.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[43].Value = ((double)(dblUAP2UEL.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            // Slots 44 to 55 are four triples, and each unprefixed triple is followed by its BF
            // copy three slots later. For example, dblLELToSecTEarn in slot 44 matches
            // dblBFLELToSecTEarn in slot 47.
            if ((dblLELToSecTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[44].Value = ((double)(dblLELToSecTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            if ((dblSecTToPriTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[45].Value = ((double)(dblSecTToPriTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            if ((dblPriTToUAPEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[46].Value = ((double)(dblPriTToUAPEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            // The BF copy of the first triple fills slots 47 to 49 in the same order: LELToSecT,
            // SecTToPriT, PriTToUAP.
            if ((dblBFLELToSecTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[47].Value = ((double)(dblBFLELToSecTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[47].Value = global::System.DBNull.Value;
            }
            if ((dblBFSecTToPriTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[48].Value = ((double)(dblBFSecTToPriTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[48].Value = global::System.DBNull.Value;
            }
            if ((dblBFPriTToUAPEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[49].Value = ((double)(dblBFPriTToUAPEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            // The second triple reorders the thresholds as LELToPriT, PriTToSecT and SecTToUAP in
            // slots 50 to 52. These are different columns from slots 44 to 46 even though the
            // names share parts.
            if ((dblLELToPriTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[50].Value = ((double)(dblLELToPriTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[50].Value = global::System.DBNull.Value;
            }
            if ((dblPriTToSecTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[51].Value = ((double)(dblPriTToSecTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((dblSecTToUAPEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[52].Value = ((double)(dblSecTToUAPEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            // dblBFLELToPriTEarn in slot 53 matches dblLELToPriTEarn in slot 50. Slot 55 is the
            // last nullable new value.
            if ((dblBFLELToPriTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[53].Value = ((double)(dblBFLELToPriTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[53].Value = global::System.DBNull.Value;
            }
            if ((dblBFPriTToSecTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[54].Value = ((double)(dblBFPriTToSecTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((dblBFSecTToUAPEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[55].Value = ((double)(dblBFSecTToUAPEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            // dblSecT2UEL and dblBFSecT2UEL are plain doubles, so they are always written as
            // numbers and never as DBNull. A caller holding a null for either must choose a number
            // before calling, because the signature does not accept a null here.
            this.Adapter.UpdateCommand.Parameters[56].Value = ((double)(dblSecT2UEL));
            this.Adapter.UpdateCommand.Parameters[57].Value = ((double)(dblBFSecT2UEL));
            // Original_lngPKPayNI opens the originals block at slot 58, followed by the two
            // original foreign keys. This is a different slot from lngPKPayNI in slot 171. Both
            // must be supplied, and this method does not check that they agree.
            this.Adapter.UpdateCommand.Parameters[58].Value = ((int)(Original_lngPKPayNI));
            // Like their new-value twins in slots 0 and 1, the original int keys need no null
            // branch. Each takes one slot with no flag.
            this.Adapter.UpdateCommand.Parameters[59].Value = ((int)(Original_lngFKPay));
            this.Adapter.UpdateCommand.Parameters[60].Value = ((int)(Original_lngFKLUNICode));
            // From here on, each nullable original takes two slots: a flag, then the value. A
            // present value gives a flag of 0 and the number; a null gives a flag of 1 and DBNull.
            // For the k-th nullable column, with k = 0 for NIErRefund, the flag goes to slot 61+2k
            // and the value to 62+2k. For example, Original_dblNIErRefund = 12.5 sets slot 61 to 0
            // and slot 62 to 12.5. The flag exists because SQL equality never matches NULL, so the
            // value slot alone cannot express "was originally null".
            if ((Original_dblNIErRefund.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[61].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[62].Value = ((double)(Original_dblNIErRefund.Value));
            }
            else {
                // The flag is a boxed int, not a bool. Slot 62 still receives DBNull, so the flag
                // is not the only thing a null original sets.
                this.Adapter.UpdateCommand.Parameters[61].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[62].Value = global::System.DBNull.Value;
            }
            // Original_dblBFNIEarnings is k = 1, since its new value sits in slot 3. That gives
            // flag slot 61 + 2 = 63 and value slot 64, matching the lines below.
            if ((Original_dblBFNIEarnings.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[63].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[64].Value = ((double)(Original_dblBFNIEarnings.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[63].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[64].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFNIGrs.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[65].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[66].Value = ((double)(Original_dblBFNIGrs.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[65].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[66].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFUP2LELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[67].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[68].Value = ((double)(Original_dblBFUP2LELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[67].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[68].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFLEL2ETEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[69].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[70].Value = ((double)(Original_dblBFLEL2ETEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[69].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[70].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFLEL2EeTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[71].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[72].Value = ((double)(Original_dblBFLEL2EeTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[71].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[72].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFEeT2ErTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[73].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[74].Value = ((double)(Original_dblBFEeT2ErTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[73].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[74].Value = global::System.DBNull.Value;
            }
            // Original_dblBFErT2UELEarn is k = 7, because its new value is in slot 9. So its flag
            // is at 61 + 14 = 75 and its value at 76.
            if ((Original_dblBFErT2UELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[75].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[76].Value = ((double)(Original_dblBFErT2UELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[75].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[76].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFET2UELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[77].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[78].Value = ((double)(Original_dblBFET2UELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[77].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[78].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFAboveUELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[79].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[80].Value = ((double)(Original_dblBFAboveUELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[79].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[80].Value = global::System.DBNull.Value;
            }
            // The original of dblBFNIEE, whose new value is in slot 12, is k = 10. That puts its
            // flag at 81 and its value at 82.
            if ((Original_dblBFNIEE.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[81].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[82].Value = ((double)(Original_dblBFNIEE.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[81].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[82].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFNIER.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[83].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[84].Value = ((double)(Original_dblBFNIER.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[83].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[84].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFNITotal.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[85].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[86].Value = ((double)(Original_dblBFNITotal.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[85].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[86].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFNIEeRebate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[87].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[88].Value = ((double)(Original_dblBFNIEeRebate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[87].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[88].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFNIErRebate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[89].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[90].Value = ((double)(Original_dblBFNIErRebate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[89].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[90].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFCOutEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[91].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[92].Value = ((double)(Original_dblBFCOutEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[91].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[92].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFCOutContributions.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[93].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[94].Value = ((double)(Original_dblBFCOutContributions.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[93].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[94].Value = global::System.DBNull.Value;
            }
            // The originals of the unprefixed run begin here. dblNIEarnings has its new value in
            // slot 19, so k = 17 and its flag sits at 61 + 34 = 95.
            if ((Original_dblNIEarnings.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[95].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[96].Value = ((double)(Original_dblNIEarnings.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[95].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[96].Value = global::System.DBNull.Value;
            }
            if ((Original_dblNIGrs.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[97].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[98].Value = ((double)(Original_dblNIGrs.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[97].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[98].Value = global::System.DBNull.Value;
            }
            if ((Original_dblUP2LELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[99].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[100].Value = ((double)(Original_dblUP2LELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[99].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[100].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLEL2ETEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[101].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[102].Value = ((double)(Original_dblLEL2ETEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[101].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[102].Value = global::System.DBNull.Value;
            }
            if ((Original_dblLEL2EeTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[103].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[104].Value = ((double)(Original_dblLEL2EeTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[103].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[104].Value = global::System.DBNull.Value;
            }
            if ((Original_dblEeT2ErTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[105].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[106].Value = ((double)(Original_dblEeT2ErTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[105].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[106].Value = global::System.DBNull.Value;
            }
            if ((Original_dblErT2UELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[107].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[108].Value = ((double)(Original_dblErT2UELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[107].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[108].Value = global::System.DBNull.Value;
            }
            if ((Original_dblET2UELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[109].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[110].Value = ((double)(Original_dblET2UELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[109].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[110].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAboveUELEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[111].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[112].Value = ((double)(Original_dblAboveUELEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[111].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[112].Value = global::System.DBNull.Value;
            }
            // Original_dblNIEE is k = 26 from new slot 28, giving flag 113 and value 114. Each
            // slot for a new value maps to exactly two slots for its original.
            if ((Original_dblNIEE.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[113].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[114].Value = ((double)(Original_dblNIEE.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[113].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[114].Value = global::System.DBNull.Value;
            }
            if ((Original_dblNIER.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[115].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[116].Value = ((double)(Original_dblNIER.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[115].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[116].Value = global::System.DBNull.Value;
            }
            if ((Original_dblNITotal.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[117].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[118].Value = ((double)(Original_dblNITotal.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[117].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[118].Value = global::System.DBNull.Value;
            }
            if ((Original_dblNIEeRebate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[119].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[120].Value = ((double)(Original_dblNIEeRebate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[119].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[120].Value = global::System.DBNull.Value;
            }
            if ((Original_dblNIErRebate.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[121].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[122].Value = ((double)(Original_dblNIErRebate.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[121].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[122].Value = global::System.DBNull.Value;
            }
            // Original_dblNIHolAmt is k = 31 from new slot 33, so it takes flag 123 and value 124.
            // It has no BF twin here either.
            if ((Original_dblNIHolAmt.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[123].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[124].Value = ((double)(Original_dblNIHolAmt.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[123].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[124].Value = global::System.DBNull.Value;
            }
            if ((Original_dblCOutEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[125].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[126].Value = ((double)(Original_dblCOutEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[125].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[126].Value = global::System.DBNull.Value;
            }
            if ((Original_dblCOutContributions.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[127].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[128].Value = ((double)(Original_dblCOutContributions.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[127].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[128].Value = global::System.DBNull.Value;
            }
            // Original_dblNIEeRefund is k = 34 from new slot 36, giving slots 129 and 130. The
            // string original comes next, at k = 35.
            if ((Original_dblNIEeRefund.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[129].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[130].Value = ((double)(Original_dblNIEeRefund.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[129].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[130].Value = global::System.DBNull.Value;
            }
            // The string original reverses the test order but keeps the same meaning: null gives
            // flag 1 with DBNull, and anything else gives flag 0 with the string itself. It is k =
            // 35, so 61 + 70 = 131 for the flag and 132 for the value.
            if ((Original_strNIRefundNICode == null)) {
                this.Adapter.UpdateCommand.Parameters[131].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[132].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[131].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[132].Value = ((string)(Original_strNIRefundNICode));
            }
            if ((Original_dblBFNIErRefund.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[133].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[134].Value = ((double)(Original_dblBFNIErRefund.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[133].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[134].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFNIEeRefund.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[135].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[136].Value = ((double)(Original_dblBFNIEeRefund.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[135].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[136].Value = global::System.DBNull.Value;
            }
            // Original_dblBFET2UAP is k = 38 from new slot 40, so its flag is at 61 + 76 = 137.
            // The BF-first order of this group carries over into the originals.
            if ((Original_dblBFET2UAP.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[137].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[138].Value = ((double)(Original_dblBFET2UAP.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[137].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[138].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFUAP2UEL.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[139].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[140].Value = ((double)(Original_dblBFUAP2UEL.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[139].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[140].Value = global::System.DBNull.Value;
            }
            if ((Original_dblET2UAP.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[141].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[142].Value = ((double)(Original_dblET2UAP.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[141].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[142].Value = global::System.DBNull.Value;
            }
            if ((Original_dblUAP2UEL.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[143].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[144].Value = ((double)(Original_dblUAP2UEL.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[143].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[144].Value = global::System.DBNull.Value;
            }
            // Original_dblLELToSecTEarn is k = 42 from new slot 44, giving slots 145 and 146. The
            // triples keep their +3 spacing in new slots, which becomes +6 among the original
            // pairs.
            if ((Original_dblLELToSecTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[145].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[146].Value = ((double)(Original_dblLELToSecTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[145].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[146].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTToPriTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[147].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[148].Value = ((double)(Original_dblSecTToPriTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[147].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[148].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTToUAPEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[149].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[150].Value = ((double)(Original_dblPriTToUAPEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[149].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[150].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFLELToSecTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[151].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[152].Value = ((double)(Original_dblBFLELToSecTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[151].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[152].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFSecTToPriTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[153].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[154].Value = ((double)(Original_dblBFSecTToPriTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[153].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[154].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFPriTToUAPEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[155].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[156].Value = ((double)(Original_dblBFPriTToUAPEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[155].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[156].Value = global::System.DBNull.Value;
            }
            // Original_dblLELToPriTEarn is k = 48 from new slot 50, so it lands at 157 and 158.
            if ((Original_dblLELToPriTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[157].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[158].Value = ((double)(Original_dblLELToPriTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[157].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[158].Value = global::System.DBNull.Value;
            }
            if ((Original_dblPriTToSecTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[159].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[160].Value = ((double)(Original_dblPriTToSecTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[159].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[160].Value = global::System.DBNull.Value;
            }
            if ((Original_dblSecTToUAPEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[161].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[162].Value = ((double)(Original_dblSecTToUAPEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[161].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[162].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFLELToPriTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[163].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[164].Value = ((double)(Original_dblBFLELToPriTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[163].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[164].Value = global::System.DBNull.Value;
            }
            if ((Original_dblBFPriTToSecTEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[165].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[166].Value = ((double)(Original_dblBFPriTToSecTEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[165].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[166].Value = global::System.DBNull.Value;
            }
            // This is the last flagged pair: k = 53 from new slot 55, giving 61 + 106 = 167 and
            // value slot 168. Every slot from 61 to 168 is used, which makes 54 pairs for 54
            // nullable columns.
            if ((Original_dblBFSecTToUAPEarn.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[167].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[168].Value = ((double)(Original_dblBFSecTToUAPEarn.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[167].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[168].Value = global::System.DBNull.Value;
            }
            // The two non-nullable doubles take one slot each for their originals, with no flag,
            // at 169 and 170 right after the last pair. Adding a nullable column before them would
            // push both slots up by two.
            this.Adapter.UpdateCommand.Parameters[169].Value = ((double)(Original_dblSecT2UEL));
            this.Adapter.UpdateCommand.Parameters[170].Value = ((double)(Original_dblBFSecT2UEL));
            // lngPKPayNI fills slot 171, the highest index this method sets. If the command has
            // more parameters than this, nothing here fills them.
            this.Adapter.UpdateCommand.Parameters[171].Value = ((int)(lngPKPayNI));
            // The state is recorded before any Open call, so the finally block can tell whether
            // the connection was closed on entry and whose job it is to close it.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.UpdateCommand.Connection.State;
            // ConnectionState is a flags enumeration, so the test masks out the Open bit instead
            // of comparing the whole value. A state that has Open together with another bit, such
            // as Executing or Fetching, still counts as open and is not reopened.
            if (((this.Adapter.UpdateCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                // If Open throws, the try block has not started yet. No Close is attempted, and
                // the exception goes straight to the caller.
                this.Adapter.UpdateCommand.Connection.Open();
            }
            // The variable is assigned only inside the try. Control reaches the return only when
            // ExecuteNonQuery completed without throwing.
            int returnValue;
            try {
                // Runs the command with every slot filled above and gets back the count of rows
                // affected. A count of 0 means no row was updated, and this method passes that
                // count on without comment.
                returnValue = this.Adapter.UpdateCommand.ExecuteNonQuery();
            }
            finally {
                // The connection is closed only if it was Closed on entry. A connection the caller
                // opened, for example to run several commands on it, stays open even after an
                // exception. The finally block runs whether or not ExecuteNonQuery threw.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.UpdateCommand.Connection.Close();
                }
            }
            // On success, the count from ExecuteNonQuery goes back unchanged. Any exception from
            // the command has already left the method once the finally block finished.
            return returnValue;
        }
    }
}
#pragma warning restore 1591
