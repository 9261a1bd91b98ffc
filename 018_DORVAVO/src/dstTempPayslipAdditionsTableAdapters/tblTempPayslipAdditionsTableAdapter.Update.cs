/*
 * Writes one row back to the database by loading every parameter slot of the adapter's update
 * command and then executing that command once. Update fills slots 0 to 67 with the new column
 * values and slot 68 with the original key. Slots 69 to 204 get a null flag and a value for each
 * original column, and slot 205 gets the key argument. It then runs the command and returns the
 * affected-row count. The command object and its connection belong to the adapter and are shared
 * state, so every slot is set before execution. The connection is opened only if needed and is
 * closed again only if it started closed.
 */
namespace DORVAVO.dstTempPayslipAdditionsTableAdapters {
    
    
    public partial class tblTempPayslipAdditionsTableAdapter : global::System.ComponentModel.Component {
        
        /// <summary>
        /// Takes 138 arguments in a fixed order: 68 new values, the original key, 68 original
        /// values that mirror the first 68, and the key again as lngPKTempPayslipAdditions. Each
        /// argument reaches the command by position alone, so swapping two same-typed doubles still
        /// compiles but writes to the wrong column. A null Nullable or a null string is sent as
        /// DBNull. The result is the ExecuteNonQuery count, for example 1 when one row changed and
        /// 0 when none did. Database errors are not caught here and propagate to the caller.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
        public virtual int Update(global::System.Nullable<int> lngFKUser, global::System.Nullable<int> lngFKPay, global::System.Nullable<int> lngPayWM, global::System.Nullable<int> lngFKEmployee, global::System.Nullable<double> dblRemainingAdditions, string strDescription1, global::System.Nullable<double> dblNoHours1, global::System.Nullable<double> dblRate1, global::System.Nullable<double> dblAmount1, string strDescription2, global::System.Nullable<double> dblNoHours2, global::System.Nullable<double> dblRate2, global::System.Nullable<double> dblAmount2, string strDescription3, global::System.Nullable<double> dblNoHours3, global::System.Nullable<double> dblRate3, global::System.Nullable<double> dblAmount3, string strDescription4, global::System.Nullable<double> dblNoHours4, global::System.Nullable<double> dblRate4, global::System.Nullable<double> dblAmount4, string strDescription5, global::System.Nullable<double> dblNoHours5, global::System.Nullable<double> dblRate5, global::System.Nullable<double> dblAmount5, string strDescription6, global::System.Nullable<double> dblNoHours6, global::System.Nullable<double> dblRate6, global::System.Nullable<double> dblAmount6, string strDescription7, global::System.Nullable<double> dblNoHours7, global::System.Nullable<double> dblRate7, global::System.Nullable<double> dblAmount7, string strDescription8, global::System.Nullable<double> dblNoHours8, global::System.Nullable<double> dblRate8, global::System.Nullable<double> dblAmount8, string strDescription9, global::System.Nullable<double> dblNoHours9, global::System.Nullable<double> dblRate9, global::System.Nullable<double> dblAmount9, string strDescription10, global::System.Nullable<double> dblNoHours10, global::System.Nullable<double> dblRate10, global::System.Nullable<double> dblAmount10, string strDescription11, global::System.Nullable<double> dblNoHours11, global::System.Nullable<double> dblRate11, global::System.Nullable<double> dblAmount11, string strDescription12, global::System.Nullable<double> dblNoHours12, global::System.Nullable<double> dblRate12, global::System.Nullable<double> dblAmount12, string strDescription13, global::System.Nullable<double> dblNoHours13, global::System.Nullable<double> dblRate13, global::System.Nullable<double> dblAmount13, string strDescription14, global::System.Nullable<double> dblNoHours14, global::System.Nullable<double> dblRate14, global::System.Nullable<double> dblAmount14, string strDescription15, global::System.Nullable<double> dblNoHours15, global::System.Nullable<double> dblRate15, global::System.Nullable<double> dblAmount15, global::System.Nullable<double> dblExpenses, global::System.Nullable<double> dblNonTaxableAdditions, string strNonTaxableAdditionName, int Original_lngPKTempPayslipAdditions, global::System.Nullable<int> Original_lngFKUser, global::System.Nullable<int> Original_lngFKPay, global::System.Nullable<int> Original_lngPayWM, global::System.Nullable<int> Original_lngFKEmployee, global::System.Nullable<double> Original_dblRemainingAdditions, string Original_strDescription1, global::System.Nullable<double> Original_dblNoHours1, global::System.Nullable<double> Original_dblRate1, global::System.Nullable<double> Original_dblAmount1, string Original_strDescription2, global::System.Nullable<double> Original_dblNoHours2, global::System.Nullable<double> Original_dblRate2, global::System.Nullable<double> Original_dblAmount2, string Original_strDescription3, global::System.Nullable<double> Original_dblNoHours3, global::System.Nullable<double> Original_dblRate3, global::System.Nullable<double> Original_dblAmount3, string Original_strDescription4, global::System.Nullable<double> Original_dblNoHours4, global::System.Nullable<double> Original_dblRate4, global::System.Nullable<double> Original_dblAmount4, string Original_strDescription5, global::System.Nullable<double> Original_dblNoHours5, global::System.Nullable<double> Original_dblRate5, global::System.Nullable<double> Original_dblAmount5, string Original_strDescription6, global::System.Nullable<double> Original_dblNoHours6, global::System.Nullable<double> Original_dblRate6, global::System.Nullable<double> Original_dblAmount6, string Original_strDescription7, global::System.Nullable<double> Original_dblNoHours7, global::System.Nullable<double> Original_dblRate7, global::System.Nullable<double> Original_dblAmount7, string Original_strDescription8, global::System.Nullable<double> Original_dblNoHours8, global::System.Nullable<double> Original_dblRate8, global::System.Nullable<double> Original_dblAmount8, string Original_strDescription9, global::System.Nullable<double> Original_dblNoHours9, global::System.Nullable<double> Original_dblRate9, global::System.Nullable<double> Original_dblAmount9, string Original_strDescription10, global::System.Nullable<double> Original_dblNoHours10, global::System.Nullable<double> Original_dblRate10, global::System.Nullable<double> Original_dblAmount10, string Original_strDescription11, global::System.Nullable<double> Original_dblNoHours11, global::System.Nullable<double> Original_dblRate11, global::System.Nullable<double> Original_dblAmount11, string Original_strDescription12, global::System.Nullable<double> Original_dblNoHours12, global::System.Nullable<double> Original_dblRate12, global::System.Nullable<double> Original_dblAmount12, string Original_strDescription13, global::System.Nullable<double> Original_dblNoHours13, global::System.Nullable<double> Original_dblRate13, global::System.Nullable<double> Original_dblAmount13, string Original_strDescription14, global::System.Nullable<double> Original_dblNoHours14, global::System.Nullable<double> Original_dblRate14, global::System.Nullable<double> Original_dblAmount14, string Original_strDescription15, global::System.Nullable<double> Original_dblNoHours15, global::System.Nullable<double> Original_dblRate15, global::System.Nullable<double> Original_dblAmount15, global::System.Nullable<double> Original_dblExpenses, global::System.Nullable<double> Original_dblNonTaxableAdditions, string Original_strNonTaxableAdditionName, int lngPKTempPayslipAdditions) {
            // Slot 0 receives the new user reference. DBNull.Value is used instead of a C# null
            // because ADO.NET treats DBNull.Value as an SQL NULL.
            if ((lngFKUser.HasValue == true)) {
                // The cast unwraps the Nullable, so the parameter holds a boxed int such as 42
                // rather than the Nullable wrapper.
                this.Adapter.UpdateCommand.Parameters[0].Value = ((int)(lngFKUser.Value));
            }
            else {
                // There is no way to leave a slot out, so a null argument sends NULL; it never
                // means "keep what is stored".
                this.Adapter.UpdateCommand.Parameters[0].Value = global::System.DBNull.Value;
            }
            // Slot 1 takes the pay reference under the same rule. The new-value slots follow the
            // argument order with no gaps from 0 to 67.
            if ((lngFKPay.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[1].Value = ((int)(lngFKPay.Value));
            }
            else {
                // A missing pay reference still overwrites slot 1, so a value left on the command
                // by an earlier call cannot leak into this one.
                this.Adapter.UpdateCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            // Slot 2 takes lngPayWM unchecked, so any int, including 0 or a negative number, is
            // passed on exactly as given.
            if ((lngPayWM.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[2].Value = ((int)(lngPayWM.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            // Slot 3 holds the employee reference and is the last of the four leading integer
            // columns.
            if ((lngFKEmployee.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[3].Value = ((int)(lngFKEmployee.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            // Slot 4 is the first double. Doubles are not rounded, so 0.1 + 0.2 arrives as
            // 0.30000000000000004, and NaN or infinity is passed through as well.
            if ((dblRemainingAdditions.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[4].Value = ((double)(dblRemainingAdditions.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            // Strings are tested against null instead of HasValue. Only a null reference becomes
            // DBNull; an empty string is sent as an empty string.
            if ((strDescription1 == null)) {
                this.Adapter.UpdateCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            else {
                // Slots 5 to 64 hold 15 groups of four values: description, hours, rate and
                // amount. Group n starts at slot 5 + 4 × (n − 1), so group 1 covers slots 5 to 8.
                this.Adapter.UpdateCommand.Parameters[5].Value = ((string)(strDescription1));
            }
            // Hours for group 1 go to slot 6, one past that group's description.
            if ((dblNoHours1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[6].Value = ((double)(dblNoHours1.Value));
            }
            else {
                // A missing hours value becomes NULL on its own; the description, rate and amount
                // beside it are set independently.
                this.Adapter.UpdateCommand.Parameters[6].Value = global::System.DBNull.Value;
            }
            // Rate 1 goes to slot 7. The method does not derive the amount from hours and rate, so
            // hours 8, rate 12.5 and amount 90 are all stored exactly as passed.
            if ((dblRate1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[7].Value = ((double)(dblRate1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[7].Value = global::System.DBNull.Value;
            }
            // Amount 1 lands in slot 8, which closes the first block of four.
            if ((dblAmount1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[8].Value = ((double)(dblAmount1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[8].Value = global::System.DBNull.Value;
            }
            // Group 2 starts at 5 + 4 × 1 = 9, so description 2 occupies slot 9.
            if ((strDescription2 == null)) {
                this.Adapter.UpdateCommand.Parameters[9].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[9].Value = ((string)(strDescription2));
            }
            // Hours 2 is at slot 10, which is 9 + 1. Within a group, hours is always start + 1,
            // rate start + 2 and amount start + 3.
            if ((dblNoHours2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[10].Value = ((double)(dblNoHours2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[10].Value = global::System.DBNull.Value;
            }
            // Rate 2 is at slot 11, the group start 9 plus 2.
            if ((dblRate2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[11].Value = ((double)(dblRate2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            // Amount 2 fills slot 12, which ends group 2; group 3 begins at 13.
            if ((dblAmount2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[12].Value = ((double)(dblAmount2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            // Group 3 starts at 5 + 4 × 2 = 13. A null description here clears only slot 13.
            if ((strDescription3 == null)) {
                this.Adapter.UpdateCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[13].Value = ((string)(strDescription3));
            }
            // Hours 3 is at slot 14.
            if ((dblNoHours3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[14].Value = ((double)(dblNoHours3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            // Rate 3 is at slot 15.
            if ((dblRate3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[15].Value = ((double)(dblRate3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            // Amount 3 is at slot 16, the last slot of group 3.
            if ((dblAmount3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[16].Value = ((double)(dblAmount3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            // Group 4 starts at 5 + 4 × 3 = 17.
            if ((strDescription4 == null)) {
                this.Adapter.UpdateCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[17].Value = ((string)(strDescription4));
            }
            // Hours 4 is at slot 18, following the start + 1 pattern.
            if ((dblNoHours4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[18].Value = ((double)(dblNoHours4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            if ((dblRate4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[19].Value = ((double)(dblRate4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            // Amount 4 is at slot 20 = 17 + 3.
            if ((dblAmount4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[20].Value = ((double)(dblAmount4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            // Group 5 starts at 5 + 4 × 4 = 21.
            if ((strDescription5 == null)) {
                this.Adapter.UpdateCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[21].Value = ((string)(strDescription5));
            }
            if ((dblNoHours5.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[22].Value = ((double)(dblNoHours5.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            if ((dblRate5.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[23].Value = ((double)(dblRate5.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            // Amount 5 closes group 5 at slot 24.
            if ((dblAmount5.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[24].Value = ((double)(dblAmount5.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            // Group 6 starts at 5 + 4 × 5 = 25.
            if ((strDescription6 == null)) {
                this.Adapter.UpdateCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[25].Value = ((string)(strDescription6));
            }
            if ((dblNoHours6.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[26].Value = ((double)(dblNoHours6.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            if ((dblRate6.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[27].Value = ((double)(dblRate6.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            // Amount 6 is at slot 28 = 25 + 3.
            if ((dblAmount6.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[28].Value = ((double)(dblAmount6.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            // Group 7 starts at 5 + 4 × 6 = 29.
            if ((strDescription7 == null)) {
                this.Adapter.UpdateCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[29].Value = ((string)(strDescription7));
            }
            if ((dblNoHours7.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[30].Value = ((double)(dblNoHours7.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            if ((dblRate7.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[31].Value = ((double)(dblRate7.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            // Amount 7 is at slot 32.
            if ((dblAmount7.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[32].Value = ((double)(dblAmount7.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            // Group 8 starts at 5 + 4 × 7 = 33, the midpoint of the fifteen groups.
            if ((strDescription8 == null)) {
                this.Adapter.UpdateCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[33].Value = ((string)(strDescription8));
            }
            if ((dblNoHours8.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[34].Value = ((double)(dblNoHours8.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((dblRate8.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[35].Value = ((double)(dblRate8.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            // Amount 8 is at slot 36.
            if ((dblAmount8.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[36].Value = ((double)(dblAmount8.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            // Group 9 starts at 5 + 4 × 8 = 37.
            if ((strDescription9 == null)) {
                this.Adapter.UpdateCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[37].Value = ((string)(strDescription9));
            }
            if ((dblNoHours9.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[38].Value = ((double)(dblNoHours9.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[38].Value = global::System.DBNull.Value;
            }
            if ((dblRate9.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[39].Value = ((double)(dblRate9.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[39].Value = global::System.DBNull.Value;
            }
            // Amount 9 is at slot 40.
            if ((dblAmount9.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[40].Value = ((double)(dblAmount9.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            // Group 10 starts at 5 + 4 × 9 = 41.
            if ((strDescription10 == null)) {
                this.Adapter.UpdateCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[41].Value = ((string)(strDescription10));
            }
            if ((dblNoHours10.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[42].Value = ((double)(dblNoHours10.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            if ((dblRate10.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[43].Value = ((double)(dblRate10.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            // Amount 10 is at slot 44.
            if ((dblAmount10.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[44].Value = ((double)(dblAmount10.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            // Group 11 starts at 5 + 4 × 10 = 45.
            if ((strDescription11 == null)) {
                this.Adapter.UpdateCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[45].Value = ((string)(strDescription11));
            }
            if ((dblNoHours11.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[46].Value = ((double)(dblNoHours11.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            if ((dblRate11.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[47].Value = ((double)(dblRate11.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[47].Value = global::System.DBNull.Value;
            }
            // Amount 11 is at slot 48.
            if ((dblAmount11.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[48].Value = ((double)(dblAmount11.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[48].Value = global::System.DBNull.Value;
            }
            // Group 12 starts at 5 + 4 × 11 = 49.
            if ((strDescription12 == null)) {
                this.Adapter.UpdateCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[49].Value = ((string)(strDescription12));
            }
            if ((dblNoHours12.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[50].Value = ((double)(dblNoHours12.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[50].Value = global::System.DBNull.Value;
            }
            if ((dblRate12.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[51].Value = ((double)(dblRate12.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            // Amount 12 is at slot 52.
            if ((dblAmount12.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[52].Value = ((double)(dblAmount12.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            // Group 13 starts at 5 + 4 × 12 = 53.
            if ((strDescription13 == null)) {
                this.Adapter.UpdateCommand.Parameters[53].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[53].Value = ((string)(strDescription13));
            }
            if ((dblNoHours13.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[54].Value = ((double)(dblNoHours13.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((dblRate13.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[55].Value = ((double)(dblRate13.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            // Amount 13 is at slot 56.
            if ((dblAmount13.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[56].Value = ((double)(dblAmount13.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[56].Value = global::System.DBNull.Value;
            }
            // Group 14 starts at 5 + 4 × 13 = 57.
            if ((strDescription14 == null)) {
                this.Adapter.UpdateCommand.Parameters[57].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[57].Value = ((string)(strDescription14));
            }
            if ((dblNoHours14.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[58].Value = ((double)(dblNoHours14.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[58].Value = global::System.DBNull.Value;
            }
            if ((dblRate14.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[59].Value = ((double)(dblRate14.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[59].Value = global::System.DBNull.Value;
            }
            // Amount 14 is at slot 60.
            if ((dblAmount14.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[60].Value = ((double)(dblAmount14.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[60].Value = global::System.DBNull.Value;
            }
            // Group 15 is the last, starting at 5 + 4 × 14 = 61. Its hours, rate and amount then
            // take 62, 63 and 64.
            if ((strDescription15 == null)) {
                this.Adapter.UpdateCommand.Parameters[61].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[61].Value = ((string)(strDescription15));
            }
            if ((dblNoHours15.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[62].Value = ((double)(dblNoHours15.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[62].Value = global::System.DBNull.Value;
            }
            if ((dblRate15.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[63].Value = ((double)(dblRate15.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[63].Value = global::System.DBNull.Value;
            }
            // Amount 15 in slot 64 ends the repeated groups; the three trailing columns follow
            // from slot 65.
            if ((dblAmount15.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[64].Value = ((double)(dblAmount15.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[64].Value = global::System.DBNull.Value;
            }
            // Slot 65 takes the expenses value, which is sent unrounded like every other double.
            if ((dblExpenses.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[65].Value = ((double)(dblExpenses.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[65].Value = global::System.DBNull.Value;
            }
            // Slot 66 takes the non-taxable additions value. Nothing here ties it to the expenses
            // or the group amounts.
            if ((dblNonTaxableAdditions.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[66].Value = ((double)(dblNonTaxableAdditions.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[66].Value = global::System.DBNull.Value;
            }
            // Slot 67 is the last new-value slot. Its name string follows the same rule: null
            // becomes DBNull, and an empty string is kept.
            if ((strNonTaxableAdditionName == null)) {
                this.Adapter.UpdateCommand.Parameters[67].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[67].Value = ((string)(strNonTaxableAdditionName));
            }
            // Slot 68 receives the original key as a plain int. It has no null branch, so it is
            // written on every call, and 0 is passed like any other number.
            this.Adapter.UpdateCommand.Parameters[68].Value = ((int)(Original_lngPKTempPayslipAdditions));
            // From here on, each original column uses two slots: a flag, then the value or DBNull.
            // Column k of the original list, counting from 0, uses flag slot 69 + 2k and value
            // slot 70 + 2k. The user reference is k = 0, so it uses 69 and 70.
            if ((Original_lngFKUser.HasValue == true)) {
                // A flag of 0 means the original value is present. The flag is boxed as an object
                // holding an int.
                this.Adapter.UpdateCommand.Parameters[69].Value = ((object)(0));
                // The value slot holds the original user reference itself, so a present original
                // fills both slots of the pair.
                this.Adapter.UpdateCommand.Parameters[70].Value = ((int)(Original_lngFKUser.Value));
            }
            else {
                // A flag of 1 marks a null original. The flag travels with the value because an
                // SQL comparison with NULL is never true, so DBNull in the value slot cannot by
                // itself say the original was null.
                this.Adapter.UpdateCommand.Parameters[69].Value = ((object)(1));
                // The value slot still gets DBNull, so both slots of every pair are written on
                // each call and nothing from an earlier call carries over.
                this.Adapter.UpdateCommand.Parameters[70].Value = global::System.DBNull.Value;
            }
            // The original pay reference is k = 1, so its flag goes to 69 + 2 = 71 and its value
            // to 72.
            if ((Original_lngFKPay.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[71].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[72].Value = ((int)(Original_lngFKPay.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[71].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[72].Value = global::System.DBNull.Value;
            }
            // The original lngPayWM is k = 2, using slots 73 and 74.
            if ((Original_lngPayWM.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[73].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[74].Value = ((int)(Original_lngPayWM.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[73].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[74].Value = global::System.DBNull.Value;
            }
            // The original employee reference is k = 3, using slots 75 and 76.
            if ((Original_lngFKEmployee.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[75].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[76].Value = ((int)(Original_lngFKEmployee.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[75].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[76].Value = global::System.DBNull.Value;
            }
            // The original remaining-additions value is k = 4, using 77 and 78. It is the last of
            // the five leading originals before the repeated groups.
            if ((Original_dblRemainingAdditions.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[77].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[78].Value = ((double)(Original_dblRemainingAdditions.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[77].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[78].Value = global::System.DBNull.Value;
            }
            // For strings the null test comes first, which reverses the branch order. The mapping
            // is the same: null gives flag 1 and DBNull, and any other string gives flag 0 and the
            // string.
            if ((Original_strDescription1 == null)) {
                // Flag 1 here matches the HasValue-false branch used for the numeric columns.
                this.Adapter.UpdateCommand.Parameters[79].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[80].Value = global::System.DBNull.Value;
            }
            else {
                // An empty original description counts as present, so it gets flag 0 and the empty
                // string, not flag 1.
                this.Adapter.UpdateCommand.Parameters[79].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[80].Value = ((string)(Original_strDescription1));
            }
            // Each original group takes eight slots, four flag-and-value pairs, starting at 79 + 8
            // × (n − 1). Group 1 spans 79 to 86, and hours 1 uses 81 and 82.
            if ((Original_dblNoHours1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[81].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[82].Value = ((double)(Original_dblNoHours1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[81].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[82].Value = global::System.DBNull.Value;
            }
            // The original rate 1 pair is at 83 and 84.
            if ((Original_dblRate1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[83].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[84].Value = ((double)(Original_dblRate1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[83].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[84].Value = global::System.DBNull.Value;
            }
            // The original amount 1 pair is at 85 and 86, closing original group 1.
            if ((Original_dblAmount1.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[85].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[86].Value = ((double)(Original_dblAmount1.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[85].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[86].Value = global::System.DBNull.Value;
            }
            // Original group 2 starts at 79 + 8 × 1 = 87, with the description flag in 87 and the
            // text in 88.
            if ((Original_strDescription2 == null)) {
                this.Adapter.UpdateCommand.Parameters[87].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[88].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[87].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[88].Value = ((string)(Original_strDescription2));
            }
            // Within an original group, hours uses start + 2 and start + 3, here 89 and 90.
            if ((Original_dblNoHours2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[89].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[90].Value = ((double)(Original_dblNoHours2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[89].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[90].Value = global::System.DBNull.Value;
            }
            // Rate uses start + 4 and start + 5, here 91 and 92.
            if ((Original_dblRate2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[91].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[92].Value = ((double)(Original_dblRate2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[91].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[92].Value = global::System.DBNull.Value;
            }
            // Amount uses start + 6 and start + 7, here 93 and 94.
            if ((Original_dblAmount2.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[93].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[94].Value = ((double)(Original_dblAmount2.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[93].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[94].Value = global::System.DBNull.Value;
            }
            // Original group 3 starts at 79 + 8 × 2 = 95.
            if ((Original_strDescription3 == null)) {
                this.Adapter.UpdateCommand.Parameters[95].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[96].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[95].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[96].Value = ((string)(Original_strDescription3));
            }
            if ((Original_dblNoHours3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[97].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[98].Value = ((double)(Original_dblNoHours3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[97].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[98].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[99].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[100].Value = ((double)(Original_dblRate3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[99].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[100].Value = global::System.DBNull.Value;
            }
            // The original amount 3 pair is at 101 and 102.
            if ((Original_dblAmount3.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[101].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[102].Value = ((double)(Original_dblAmount3.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[101].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[102].Value = global::System.DBNull.Value;
            }
            // Original group 4 starts at 79 + 8 × 3 = 103.
            if ((Original_strDescription4 == null)) {
                this.Adapter.UpdateCommand.Parameters[103].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[104].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[103].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[104].Value = ((string)(Original_strDescription4));
            }
            if ((Original_dblNoHours4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[105].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[106].Value = ((double)(Original_dblNoHours4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[105].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[106].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[107].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[108].Value = ((double)(Original_dblRate4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[107].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[108].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAmount4.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[109].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[110].Value = ((double)(Original_dblAmount4.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[109].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[110].Value = global::System.DBNull.Value;
            }
            // Original group 5 starts at 79 + 8 × 4 = 111.
            if ((Original_strDescription5 == null)) {
                this.Adapter.UpdateCommand.Parameters[111].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[112].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[111].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[112].Value = ((string)(Original_strDescription5));
            }
            if ((Original_dblNoHours5.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[113].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[114].Value = ((double)(Original_dblNoHours5.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[113].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[114].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate5.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[115].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[116].Value = ((double)(Original_dblRate5.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[115].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[116].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAmount5.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[117].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[118].Value = ((double)(Original_dblAmount5.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[117].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[118].Value = global::System.DBNull.Value;
            }
            // Original group 6 starts at 79 + 8 × 5 = 119.
            if ((Original_strDescription6 == null)) {
                this.Adapter.UpdateCommand.Parameters[119].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[120].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[119].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[120].Value = ((string)(Original_strDescription6));
            }
            if ((Original_dblNoHours6.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[121].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[122].Value = ((double)(Original_dblNoHours6.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[121].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[122].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate6.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[123].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[124].Value = ((double)(Original_dblRate6.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[123].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[124].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAmount6.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[125].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[126].Value = ((double)(Original_dblAmount6.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[125].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[126].Value = global::System.DBNull.Value;
            }
            // Original group 7 starts at 79 + 8 × 6 = 127.
            if ((Original_strDescription7 == null)) {
                this.Adapter.UpdateCommand.Parameters[127].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[128].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[127].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[128].Value = ((string)(Original_strDescription7));
            }
            if ((Original_dblNoHours7.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[129].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[130].Value = ((double)(Original_dblNoHours7.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[129].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[130].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate7.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[131].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[132].Value = ((double)(Original_dblRate7.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[131].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[132].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAmount7.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[133].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[134].Value = ((double)(Original_dblAmount7.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[133].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[134].Value = global::System.DBNull.Value;
            }
            // Original group 8 starts at 79 + 8 × 7 = 135.
            if ((Original_strDescription8 == null)) {
                this.Adapter.UpdateCommand.Parameters[135].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[136].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[135].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[136].Value = ((string)(Original_strDescription8));
            }
            if ((Original_dblNoHours8.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[137].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[138].Value = ((double)(Original_dblNoHours8.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[137].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[138].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate8.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[139].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[140].Value = ((double)(Original_dblRate8.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[139].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[140].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAmount8.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[141].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[142].Value = ((double)(Original_dblAmount8.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[141].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[142].Value = global::System.DBNull.Value;
            }
            // Original group 9 starts at 79 + 8 × 8 = 143.
            if ((Original_strDescription9 == null)) {
                this.Adapter.UpdateCommand.Parameters[143].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[144].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[143].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[144].Value = ((string)(Original_strDescription9));
            }
            if ((Original_dblNoHours9.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[145].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[146].Value = ((double)(Original_dblNoHours9.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[145].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[146].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate9.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[147].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[148].Value = ((double)(Original_dblRate9.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[147].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[148].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAmount9.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[149].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[150].Value = ((double)(Original_dblAmount9.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[149].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[150].Value = global::System.DBNull.Value;
            }
            // Original group 10 starts at 79 + 8 × 9 = 151.
            if ((Original_strDescription10 == null)) {
                this.Adapter.UpdateCommand.Parameters[151].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[152].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[151].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[152].Value = ((string)(Original_strDescription10));
            }
            if ((Original_dblNoHours10.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[153].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[154].Value = ((double)(Original_dblNoHours10.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[153].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[154].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate10.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[155].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[156].Value = ((double)(Original_dblRate10.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[155].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[156].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAmount10.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[157].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[158].Value = ((double)(Original_dblAmount10.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[157].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[158].Value = global::System.DBNull.Value;
            }
            // Original group 11 starts at 79 + 8 × 10 = 159.
            if ((Original_strDescription11 == null)) {
                this.Adapter.UpdateCommand.Parameters[159].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[160].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[159].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[160].Value = ((string)(Original_strDescription11));
            }
            if ((Original_dblNoHours11.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[161].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[162].Value = ((double)(Original_dblNoHours11.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[161].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[162].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate11.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[163].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[164].Value = ((double)(Original_dblRate11.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[163].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[164].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAmount11.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[165].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[166].Value = ((double)(Original_dblAmount11.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[165].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[166].Value = global::System.DBNull.Value;
            }
            // Original group 12 starts at 79 + 8 × 11 = 167.
            if ((Original_strDescription12 == null)) {
                this.Adapter.UpdateCommand.Parameters[167].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[168].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[167].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[168].Value = ((string)(Original_strDescription12));
            }
            if ((Original_dblNoHours12.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[169].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[170].Value = ((double)(Original_dblNoHours12.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[169].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[170].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate12.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[171].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[172].Value = ((double)(Original_dblRate12.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[171].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[172].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAmount12.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[173].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[174].Value = ((double)(Original_dblAmount12.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[173].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[174].Value = global::System.DBNull.Value;
            }
            // Original group 13 starts at 79 + 8 × 12 = 175.
            if ((Original_strDescription13 == null)) {
                this.Adapter.UpdateCommand.Parameters[175].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[176].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[175].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[176].Value = ((string)(Original_strDescription13));
            }
            if ((Original_dblNoHours13.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[177].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[178].Value = ((double)(Original_dblNoHours13.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[177].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[178].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate13.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[179].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[180].Value = ((double)(Original_dblRate13.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[179].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[180].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAmount13.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[181].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[182].Value = ((double)(Original_dblAmount13.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[181].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[182].Value = global::System.DBNull.Value;
            }
            // Original group 14 starts at 79 + 8 × 13 = 183.
            if ((Original_strDescription14 == null)) {
                this.Adapter.UpdateCommand.Parameters[183].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[184].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[183].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[184].Value = ((string)(Original_strDescription14));
            }
            if ((Original_dblNoHours14.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[185].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[186].Value = ((double)(Original_dblNoHours14.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[185].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[186].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate14.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[187].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[188].Value = ((double)(Original_dblRate14.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[187].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[188].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAmount14.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[189].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[190].Value = ((double)(Original_dblAmount14.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[189].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[190].Value = global::System.DBNull.Value;
            }
            // Original group 15 starts at 79 + 8 × 14 = 191. Its amount pair ends at 198.
            if ((Original_strDescription15 == null)) {
                this.Adapter.UpdateCommand.Parameters[191].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[192].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[191].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[192].Value = ((string)(Original_strDescription15));
            }
            if ((Original_dblNoHours15.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[193].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[194].Value = ((double)(Original_dblNoHours15.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[193].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[194].Value = global::System.DBNull.Value;
            }
            if ((Original_dblRate15.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[195].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[196].Value = ((double)(Original_dblRate15.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[195].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[196].Value = global::System.DBNull.Value;
            }
            if ((Original_dblAmount15.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[197].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[198].Value = ((double)(Original_dblAmount15.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[197].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[198].Value = global::System.DBNull.Value;
            }
            // The original expenses value is k = 65 in the original list, so it uses 69 + 130 =
            // 199 and 200.
            if ((Original_dblExpenses.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[199].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[200].Value = ((double)(Original_dblExpenses.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[199].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[200].Value = global::System.DBNull.Value;
            }
            // The original non-taxable additions value is k = 66, using 201 and 202.
            if ((Original_dblNonTaxableAdditions.HasValue == true)) {
                this.Adapter.UpdateCommand.Parameters[201].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[202].Value = ((double)(Original_dblNonTaxableAdditions.Value));
            }
            else {
                this.Adapter.UpdateCommand.Parameters[201].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[202].Value = global::System.DBNull.Value;
            }
            // The original name is k = 67, the last pair, using 203 and 204. An empty string again
            // counts as present, with flag 0.
            if ((Original_strNonTaxableAdditionName == null)) {
                this.Adapter.UpdateCommand.Parameters[203].Value = ((object)(1));
                this.Adapter.UpdateCommand.Parameters[204].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.UpdateCommand.Parameters[203].Value = ((object)(0));
                this.Adapter.UpdateCommand.Parameters[204].Value = ((string)(Original_strNonTaxableAdditionName));
            }
            // Slot 205 is the final one and takes lngPKTempPayslipAdditions as a plain int. The
            // command therefore carries 206 slots, numbered 0 to 205.
            this.Adapter.UpdateCommand.Parameters[205].Value = ((int)(lngPKTempPayslipAdditions));
            // The state is captured before any change so the finally block can tell whether this
            // method opened the connection.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.UpdateCommand.Connection.State;
            // This is a bitwise test of the Open flag, so the connection is opened whenever the
            // Open bit is absent, for example when it is Closed.
            if (((this.Adapter.UpdateCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                // Open is called outside the try block. If it throws, the command never runs, the
                // finally block is not reached, and the exception goes to the caller.
                this.Adapter.UpdateCommand.Connection.Open();
            }
            // The variable is declared before the try block so it is still in scope for the return
            // after the finally block.
            int returnValue;
            try {
                // ExecuteNonQuery returns the number of rows affected, for example 1 when a single
                // row was changed.
                returnValue = this.Adapter.UpdateCommand.ExecuteNonQuery();
            }
            finally {
                // The connection is closed again only if it was Closed on entry. A connection the
                // caller already had open stays open afterwards.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    // Closing inside the finally block means a failing ExecuteNonQuery still
                    // leaves the connection closed, as it was, before the exception propagates.
                    this.Adapter.UpdateCommand.Connection.Close();
                }
            }
            // The count is returned unchecked, so a result of 0 is left for the caller to handle.
            // The parameter values stay on UpdateCommand after return until the next user of that
            // command overwrites them.
            return returnValue;
        }
    }
}
#pragma warning restore 1591
