/*
 * Copies one typed IR remittance exclude row into named SQL parameters on a command the caller
 * supplies, ready for an insert or an update. The caller creates the command and passes it in with
 * the row and the kind of operation. SetParameter then appends one parameter per column, adding
 * the primary key first only when the operation is Update. Each column is checked for DBNull, and
 * a neutral value (0, 0d or an empty string) is sent in its place, so no parameter added here
 * carries a database null. The class keeps no fields; a call changes only the command it is given.
 */
using System;
using System.Linq;
using System.Data;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so a fresh instance per command, or one shared instance, gives the same
    /// result; all work happens in SetParameter.
    /// </summary>
    internal class clsDALIRRemittanceExcludeCTParameter
    {

        /// <summary>
        /// Function that sets all the input parameters required for the INSERT and UPDATE statements.  Takes the row passed from the datarow object and pushes it back into the table.
        /// </summary>
        /// <param name="rcmd">SqlCommand passed by reference</param>
        /// <param name="vdrIRRemittanceExcludeCT">Datarow object containing matching columns and data types to input parameterise to the next step</param>
        /// <param name="venmSQLOperation">Type of SQL to be run, add or update</param>
        /// <returns>Boolean indicating True if parameter creation was successful, False if no parameter creation occurred. If FALSE, exception is thrown back from the main source.</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean SetParameter(ref SqlCommand rcmd, dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT,
                                           clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts true and is returned only after every Add has run. Any exception leaves the
            // method through a throw, so a caller never gets false back as a return value. The
            // command is passed by ref, but only its Parameters collection is changed; the
            // reference itself is never reassigned. The command should not already hold parameters
            // with these names, because Add appends a new one rather than replacing an existing
            // one.
            Boolean blnRetValue = true;
            //
            try
            {
                // Only Update adds the key. Any other operation, Insert included, sends just the
                // data columns, so an insert command ends up with one parameter fewer than an
                // update command.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without the IsNull check used for every other column, so the
                    // row must carry a key value before an update is prepared. It is bound as
                    // @lngPK even though the row column is named lngPKReportIRRemittance.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngPKReportIRRemittance;
                }
                //
                if (vdrIRRemittanceExcludeCT.IsNull("lngFKLUPayFrequency"))
                {
                    // DataRow.IsNull looks the column up by name, so each string passed to it must
                    // match a column of the typed table, or the call throws ArgumentException. A
                    // null foreign key is sent as 0 rather than DBNull, so the database receives
                    // the same value for a missing pay frequency as for an actual 0.
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // The typed property yields an int, which matches the width of the
                    // SqlDbType.Int parameter.
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngFKLUPayFrequency;
                }
                // The same null-to-zero rule is used for every integer column in this method:
                // company, tax year, section, pay period, sort order and user.
                if (vdrIRRemittanceExcludeCT.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngFKCompany;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("lngFKLUTaxYear"))
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngFKLUTaxYear;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("lngSection"))
                {
                    rcmd.Parameters.Add("@lngSection", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSection", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngSection;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("lngPayPeriod"))
                {
                    rcmd.Parameters.Add("@lngPayPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPayPeriod", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngPayPeriod;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("lngSortOrder"))
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngSortOrder;
                }
                // This is the only text column. A null description is sent as an empty string, so
                // the NVarChar parameter receives "" instead of NULL.
                if (vdrIRRemittanceExcludeCT.IsNull("strPayPeriodDesc"))
                {
                    // No Size is set on this parameter, so SqlClient infers its length from the
                    // string value assigned to it.
                    rcmd.Parameters.Add("@strPayPeriodDesc", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPayPeriodDesc", SqlDbType.NVarChar).Value = vdrIRRemittanceExcludeCT.strPayPeriodDesc;
                }
                // Decimal amounts are sent as SqlDbType.Float, which corresponds to a .NET double.
                // A null is replaced with the literal 0d so that the boxed value stays a double.
                // For example, a row with a null dblIncomeTax and a dblNetNic of 12.5 produces
                // @dblIncomeTax = 0 and @dblNetNic = 12.5.
                if (vdrIRRemittanceExcludeCT.IsNull("dblIncomeTax"))
                {
                    rcmd.Parameters.Add("@dblIncomeTax", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblIncomeTax", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblIncomeTax;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblSLoan"))
                {
                    rcmd.Parameters.Add("@dblSLoan", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSLoan", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblSLoan;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblTaxCredits"))
                {
                    rcmd.Parameters.Add("@dblTaxCredits", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTaxCredits", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblTaxCredits;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblNetNic"))
                {
                    rcmd.Parameters.Add("@dblNetNic", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNetNic", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblNetNic;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblSicknessPaymentRec"))
                {
                    rcmd.Parameters.Add("@dblSicknessPaymentRec", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSicknessPaymentRec", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblSicknessPaymentRec;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblMaternityPaymentRec"))
                {
                    rcmd.Parameters.Add("@dblMaternityPaymentRec", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMaternityPaymentRec", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblMaternityPaymentRec;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblMaternityPaymentNIComp"))
                {
                    rcmd.Parameters.Add("@dblMaternityPaymentNIComp", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMaternityPaymentNIComp", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblMaternityPaymentNIComp;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblPaternityPaymentRec"))
                {
                    rcmd.Parameters.Add("@dblPaternityPaymentRec", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPaternityPaymentRec", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblPaternityPaymentRec;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblPaternityPaymentNIComp"))
                {
                    rcmd.Parameters.Add("@dblPaternityPaymentNIComp", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPaternityPaymentNIComp", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblPaternityPaymentNIComp;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblAdoptionPaymentRec"))
                {
                    rcmd.Parameters.Add("@dblAdoptionPaymentRec", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAdoptionPaymentRec", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblAdoptionPaymentRec;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblAdoptionPaymentNIComp"))
                {
                    rcmd.Parameters.Add("@dblAdoptionPaymentNIComp", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAdoptionPaymentNIComp", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblAdoptionPaymentNIComp;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblSubContractorTax"))
                {
                    rcmd.Parameters.Add("@dblSubContractorTax", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSubContractorTax", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblSubContractorTax;
                }
                // SqlClient binds parameters by name, so placing lngFKUser among the amount
                // columns has no effect on which value the database receives. Only the name has to
                // match.
                if (vdrIRRemittanceExcludeCT.IsNull("lngFKUser"))
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrIRRemittanceExcludeCT.lngFKUser;
                }
                // The ordinary and additional paternity amounts each get their own parameter, and
                // each follows the same 0d-on-null rule as the single paternity columns above.
                if (vdrIRRemittanceExcludeCT.IsNull("dblOrdPatPaymentRec"))
                {
                    rcmd.Parameters.Add("@dblOrdPatPaymentRec", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblOrdPatPaymentRec", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblOrdPatPaymentRec;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblAddPatPaymentRec"))
                {
                    rcmd.Parameters.Add("@dblAddPatPaymentRec", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAddPatPaymentRec", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblAddPatPaymentRec;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblOrdPatPaymentNIComp"))
                {
                    rcmd.Parameters.Add("@dblOrdPatPaymentNIComp", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblOrdPatPaymentNIComp", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblOrdPatPaymentNIComp;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblAddPatPaymentNIComp"))
                {
                    rcmd.Parameters.Add("@dblAddPatPaymentNIComp", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAddPatPaymentNIComp", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblAddPatPaymentNIComp;
                }
                // Columns whose names end in 2 are separate columns with their own parameters.
                // They are not aliases of similarly named columns, and each is defaulted on its
                // own.
                if (vdrIRRemittanceExcludeCT.IsNull("dblSSPRec2"))
                {
                    rcmd.Parameters.Add("@dblSSPRec2", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSSPRec2", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblSSPRec2;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblNI2"))
                {
                    rcmd.Parameters.Add("@dblNI2", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNI2", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblNI2;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblSSPPaid2"))
                {
                    rcmd.Parameters.Add("@dblSSPPaid2", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSSPPaid2", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblSSPPaid2;
                }
                if (vdrIRRemittanceExcludeCT.IsNull("dblSharedPLRec"))
                {
                    rcmd.Parameters.Add("@dblSharedPLRec", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSharedPLRec", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblSharedPLRec;
                }
                // This is the last column added. A new column needs its own IsNull check and Add
                // call here, using a name that matches both the table column and the parameter
                // expected by the SQL that runs the command.
                if (vdrIRRemittanceExcludeCT.IsNull("dblSharedPLNIComp"))
                {
                    rcmd.Parameters.Add("@dblSharedPLNIComp", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSharedPLNIComp", SqlDbType.Float).Value = vdrIRRemittanceExcludeCT.dblSharedPLNIComp;
                }
            }
            catch (SqlException ex)
            {
                // Both catch blocks exit through a throw, so this assignment never reaches a
                // caller. The command may be left holding only the parameters added before the
                // failure, so it should not be reused without clearing them.
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            // Reached only when every parameter has been added, so the value returned here is
            // always true.
            return blnRetValue;

        }
    }
}
