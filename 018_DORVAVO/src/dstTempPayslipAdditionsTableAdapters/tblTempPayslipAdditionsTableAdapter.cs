/*
 * Stores one row of payslip additions by copying the Insert arguments into the positional
 * parameters of the Adapter's InsertCommand and then running that command. The arguments come in a
 * fixed order: four integer keys, a remaining-additions figure, fifteen groups of description,
 * hours, rate and amount, then expenses, a non-taxable addition amount and its name. They map one
 * to one onto parameter indexes 0 through 67, and any argument left null is sent as a database
 * NULL. The command's connection may also be used elsewhere through the Adapter. Insert therefore
 * opens it only when it is not already open, and closes it afterwards only if it found it closed.
 */
namespace DORVAVO.dstTempPayslipAdditionsTableAdapters {
    public partial class tblTempPayslipAdditionsTableAdapter : global::System.ComponentModel.Component {
        
        /// <summary>
        /// With true as its second argument, the DataObjectMethod attribute marks Insert as the
        /// default insert method that design-time data source tools offer for this component.
        /// DebuggerNonUserCode makes the debugger treat the body as non-user code and step over it.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(
                    global::System.Nullable<int> lngFKUser, 
                    global::System.Nullable<int> lngFKPay, 
                    global::System.Nullable<int> lngPayWM, 
                    global::System.Nullable<int> lngFKEmployee, 
                    global::System.Nullable<double> dblRemainingAdditions, 
                    string strDescription1, 
                    global::System.Nullable<double> dblNoHours1, 
                    global::System.Nullable<double> dblRate1, 
                    global::System.Nullable<double> dblAmount1, 
                    string strDescription2, 
                    global::System.Nullable<double> dblNoHours2, 
                    global::System.Nullable<double> dblRate2, 
                    global::System.Nullable<double> dblAmount2, 
                    string strDescription3, 
                    global::System.Nullable<double> dblNoHours3, 
                    global::System.Nullable<double> dblRate3, 
                    global::System.Nullable<double> dblAmount3, 
                    string strDescription4, 
                    global::System.Nullable<double> dblNoHours4, 
                    global::System.Nullable<double> dblRate4, 
                    global::System.Nullable<double> dblAmount4, 
                    string strDescription5, 
                    global::System.Nullable<double> dblNoHours5, 
                    global::System.Nullable<double> dblRate5, 
                    global::System.Nullable<double> dblAmount5, 
                    string strDescription6, 
                    global::System.Nullable<double> dblNoHours6, 
                    global::System.Nullable<double> dblRate6, 
                    global::System.Nullable<double> dblAmount6, 
                    string strDescription7, 
                    global::System.Nullable<double> dblNoHours7, 
                    global::System.Nullable<double> dblRate7, 
                    global::System.Nullable<double> dblAmount7, 
                    string strDescription8, 
                    global::System.Nullable<double> dblNoHours8, 
                    global::System.Nullable<double> dblRate8, 
                    global::System.Nullable<double> dblAmount8, 
                    string strDescription9, 
                    global::System.Nullable<double> dblNoHours9, 
                    global::System.Nullable<double> dblRate9, 
                    global::System.Nullable<double> dblAmount9, 
                    string strDescription10, 
                    global::System.Nullable<double> dblNoHours10, 
                    global::System.Nullable<double> dblRate10, 
                    global::System.Nullable<double> dblAmount10, 
                    string strDescription11, 
                    global::System.Nullable<double> dblNoHours11, 
                    global::System.Nullable<double> dblRate11, 
                    global::System.Nullable<double> dblAmount11, 
                    string strDescription12, 
                    global::System.Nullable<double> dblNoHours12, 
                    global::System.Nullable<double> dblRate12, 
                    global::System.Nullable<double> dblAmount12, 
                    string strDescription13, 
                    global::System.Nullable<double> dblNoHours13, 
                    global::System.Nullable<double> dblRate13, 
                    global::System.Nullable<double> dblAmount13, 
                    string strDescription14, 
                    global::System.Nullable<double> dblNoHours14, 
                    global::System.Nullable<double> dblRate14, 
                    global::System.Nullable<double> dblAmount14, 
                    string strDescription15, 
                    global::System.Nullable<double> dblNoHours15, 
                    global::System.Nullable<double> dblRate15, 
                    global::System.Nullable<double> dblAmount15, 
                    global::System.Nullable<double> dblExpenses, 
                    global::System.Nullable<double> dblNonTaxableAdditions, 
                    string strNonTaxableAdditionName) {
            // Each nullable argument becomes either its value or DBNull.Value. ADO.NET sends
            // DBNull.Value as SQL NULL, while a parameter whose Value is a plain C# null is
            // generally treated as not supplied, so the else branch is what lets optional fields
            // be stored as NULL.
            if ((lngFKUser.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[0].Value = ((int)(lngFKUser.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[0].Value = global::System.DBNull.Value;
            }
            // The pay key goes to index 1, directly after the user key. A null here stores NULL
            // rather than raising an error, because no argument is validated before the command
            // runs.
            if ((lngFKPay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[1].Value = ((int)(lngFKPay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            // lngPayWM fills index 2 and, like the other keys, is passed through unchanged with no
            // range check on its value.
            if ((lngPayWM.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[2].Value = ((int)(lngPayWM.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            // The employee key at index 3 is the last of the four integer columns that come before
            // the money and line-item values.
            if ((lngFKEmployee.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[3].Value = ((int)(lngFKEmployee.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            // The remaining-additions figure at index 4 is the last single value before the
            // line-item groups, which is why the first group starts at index 5.
            if ((dblRemainingAdditions.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[4].Value = ((double)(dblRemainingAdditions.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            // Line item 1 takes indexes 5 to 8. In general item n uses 4n+1 for its description,
            // 4n+2 for hours, 4n+3 for rate and 4n+4 for amount, so n = 1 gives 5, 6, 7 and 8.
            // Strings are tested against null rather than HasValue, so an empty string is stored
            // as an empty string, not as NULL.
            if ((strDescription1 == null)) {
                this.Adapter.InsertCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[5].Value = ((string)(strDescription1));
            }
            // Hours are stored as given. Zero stays 0 and only a missing value becomes NULL, so
            // the stored row keeps "no hours entered" apart from "zero hours".
            if ((dblNoHours1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[6].Value = ((double)(dblNoHours1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[6].Value = global::System.DBNull.Value;
            }
            // The rate is written unchanged at index 7, with the same null-to-NULL rule as hours.
            if ((dblRate1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[7].Value = ((double)(dblRate1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[7].Value = global::System.DBNull.Value;
            }
            // The amount arrives as its own argument and is written as given. Nothing here
            // computes it from hours times rate, so an amount that does not match those two is
            // stored exactly as passed.
            if ((dblAmount1.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[8].Value = ((double)(dblAmount1.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[8].Value = global::System.DBNull.Value;
            }
            // Item 2 starts at 4×2+1 = 9 with its description and ends at 12 with its amount.
            if ((strDescription2 == null)) {
                this.Adapter.InsertCommand.Parameters[9].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[9].Value = ((string)(strDescription2));
            }
            if ((dblNoHours2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[10].Value = ((double)(dblNoHours2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[10].Value = global::System.DBNull.Value;
            }
            if ((dblRate2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[11].Value = ((double)(dblRate2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            if ((dblAmount2.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[12].Value = ((double)(dblAmount2.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            // Item 3 uses 13 for description, 14 for hours, 15 for rate and 16 for amount.
            if ((strDescription3 == null)) {
                this.Adapter.InsertCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[13].Value = ((string)(strDescription3));
            }
            if ((dblNoHours3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[14].Value = ((double)(dblNoHours3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            if ((dblRate3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[15].Value = ((double)(dblRate3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            if ((dblAmount3.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[16].Value = ((double)(dblAmount3.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            // Item 4 spans indexes 17 to 20, following the same description, hours, rate, amount
            // order.
            if ((strDescription4 == null)) {
                this.Adapter.InsertCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[17].Value = ((string)(strDescription4));
            }
            if ((dblNoHours4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[18].Value = ((double)(dblNoHours4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            if ((dblRate4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[19].Value = ((double)(dblRate4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            if ((dblAmount4.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[20].Value = ((double)(dblAmount4.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            // Item 5 spans 21 to 24. Every group repeats the same four null checks, so an unused
            // line item is written as four NULLs rather than left out of the command.
            if ((strDescription5 == null)) {
                this.Adapter.InsertCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[21].Value = ((string)(strDescription5));
            }
            if ((dblNoHours5.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[22].Value = ((double)(dblNoHours5.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            if ((dblRate5.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[23].Value = ((double)(dblRate5.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            if ((dblAmount5.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[24].Value = ((double)(dblAmount5.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            // Item 6 spans 25 through 28.
            if ((strDescription6 == null)) {
                this.Adapter.InsertCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[25].Value = ((string)(strDescription6));
            }
            if ((dblNoHours6.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[26].Value = ((double)(dblNoHours6.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            if ((dblRate6.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[27].Value = ((double)(dblRate6.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            if ((dblAmount6.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[28].Value = ((double)(dblAmount6.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            // Item 7 spans 29 through 32.
            if ((strDescription7 == null)) {
                this.Adapter.InsertCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[29].Value = ((string)(strDescription7));
            }
            if ((dblNoHours7.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[30].Value = ((double)(dblNoHours7.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            if ((dblRate7.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[31].Value = ((double)(dblRate7.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            if ((dblAmount7.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[32].Value = ((double)(dblAmount7.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            // Item 8 spans 33 through 36.
            if ((strDescription8 == null)) {
                this.Adapter.InsertCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[33].Value = ((string)(strDescription8));
            }
            if ((dblNoHours8.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[34].Value = ((double)(dblNoHours8.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((dblRate8.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[35].Value = ((double)(dblRate8.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((dblAmount8.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[36].Value = ((double)(dblAmount8.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            // Item 9 spans 37 through 40.
            if ((strDescription9 == null)) {
                this.Adapter.InsertCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[37].Value = ((string)(strDescription9));
            }
            if ((dblNoHours9.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[38].Value = ((double)(dblNoHours9.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[38].Value = global::System.DBNull.Value;
            }
            if ((dblRate9.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[39].Value = ((double)(dblRate9.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[39].Value = global::System.DBNull.Value;
            }
            if ((dblAmount9.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[40].Value = ((double)(dblAmount9.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[40].Value = global::System.DBNull.Value;
            }
            // Item 10 puts its description at 4×10+1 = 41 and its amount at 4×10+4 = 44.
            if ((strDescription10 == null)) {
                this.Adapter.InsertCommand.Parameters[41].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[41].Value = ((string)(strDescription10));
            }
            if ((dblNoHours10.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[42].Value = ((double)(dblNoHours10.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            if ((dblRate10.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[43].Value = ((double)(dblRate10.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            if ((dblAmount10.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[44].Value = ((double)(dblAmount10.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            // Item 11 spans 45 to 48.
            if ((strDescription11 == null)) {
                this.Adapter.InsertCommand.Parameters[45].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[45].Value = ((string)(strDescription11));
            }
            if ((dblNoHours11.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[46].Value = ((double)(dblNoHours11.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[46].Value = global::System.DBNull.Value;
            }
            if ((dblRate11.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[47].Value = ((double)(dblRate11.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[47].Value = global::System.DBNull.Value;
            }
            if ((dblAmount11.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[48].Value = ((double)(dblAmount11.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[48].Value = global::System.DBNull.Value;
            }
            // Item 12 spans 49 to 52.
            if ((strDescription12 == null)) {
                this.Adapter.InsertCommand.Parameters[49].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[49].Value = ((string)(strDescription12));
            }
            if ((dblNoHours12.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[50].Value = ((double)(dblNoHours12.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[50].Value = global::System.DBNull.Value;
            }
            if ((dblRate12.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[51].Value = ((double)(dblRate12.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[51].Value = global::System.DBNull.Value;
            }
            if ((dblAmount12.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[52].Value = ((double)(dblAmount12.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[52].Value = global::System.DBNull.Value;
            }
            // Item 13 spans 53 to 56.
            if ((strDescription13 == null)) {
                this.Adapter.InsertCommand.Parameters[53].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[53].Value = ((string)(strDescription13));
            }
            if ((dblNoHours13.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[54].Value = ((double)(dblNoHours13.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[54].Value = global::System.DBNull.Value;
            }
            if ((dblRate13.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[55].Value = ((double)(dblRate13.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            if ((dblAmount13.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[56].Value = ((double)(dblAmount13.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[56].Value = global::System.DBNull.Value;
            }
            // Item 14 spans 57 to 60.
            if ((strDescription14 == null)) {
                this.Adapter.InsertCommand.Parameters[57].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[57].Value = ((string)(strDescription14));
            }
            if ((dblNoHours14.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[58].Value = ((double)(dblNoHours14.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[58].Value = global::System.DBNull.Value;
            }
            if ((dblRate14.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[59].Value = ((double)(dblRate14.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[59].Value = global::System.DBNull.Value;
            }
            if ((dblAmount14.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[60].Value = ((double)(dblAmount14.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[60].Value = global::System.DBNull.Value;
            }
            // Item 15 is the last group, at 61 to 64. Adding a sixteenth item would move expenses
            // and the two values after it up by four indexes each.
            if ((strDescription15 == null)) {
                this.Adapter.InsertCommand.Parameters[61].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[61].Value = ((string)(strDescription15));
            }
            if ((dblNoHours15.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[62].Value = ((double)(dblNoHours15.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[62].Value = global::System.DBNull.Value;
            }
            if ((dblRate15.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[63].Value = ((double)(dblRate15.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[63].Value = global::System.DBNull.Value;
            }
            if ((dblAmount15.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[64].Value = ((double)(dblAmount15.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[64].Value = global::System.DBNull.Value;
            }
            // Expenses follow at 65, straight after the last line-item amount, and are stored as a
            // single value separate from the fifteen items.
            if ((dblExpenses.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[65].Value = ((double)(dblExpenses.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[65].Value = global::System.DBNull.Value;
            }
            // The non-taxable additions amount at 66 is one total, kept apart from the itemised
            // amounts above.
            if ((dblNonTaxableAdditions.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[66].Value = ((double)(dblNonTaxableAdditions.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[66].Value = global::System.DBNull.Value;
            }
            // The name at 67 is the final parameter. As with the descriptions, only null becomes
            // NULL, and an empty name is stored as an empty string.
            if ((strNonTaxableAdditionName == null)) {
                this.Adapter.InsertCommand.Parameters[67].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[67].Value = ((string)(strNonTaxableAdditionName));
            }
            // The state is read before any Open call so that the finally block can tell whether
            // this method opened the connection. This line throws a NullReferenceException if
            // InsertCommand or its Connection has not been set, before anything is sent to the
            // database.
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            // ConnectionState is a flags enum, so the test masks out just the Open bit. A
            // connection reported as Open together with another flag such as Executing or Fetching
            // counts as open and is used as it is.
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                // An Open made here belongs to this call only. The finally block closes the
                // connection again because the saved state was Closed.
                this.Adapter.InsertCommand.Connection.Open();
            }
            // The variable is declared outside the try so it can be assigned inside it and
            // returned after the finally block has run.
            int returnValue;
            try {
                // ExecuteNonQuery returns the number of rows the provider reports as affected, and
                // Insert returns that number; for a plain single-row insert it is normally 1. Any
                // exception from the command reaches the caller only after the finally block has
                // run.
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                // The connection is closed again only if it was Closed on entry. For example, a
                // caller that opens the connection, calls Insert three times and then closes it
                // keeps one open connection throughout. A caller that never opens it gets a
                // separate open and close on each call.
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            // The count is returned unchanged and not checked here, so zero affected rows is not
            // turned into an error by this method.
            return returnValue;
        }
    }
}
#pragma warning restore 1591
