/*
 * Copies one typed P35 detail row into named parameters on a caller-supplied stored procedure
 * command, one parameter per column, in a fixed order. Each column is tested for DBNull before it
 * is read, and a null is replaced by a typed default: 0 for Int columns, 0d for Float columns and
 * false for Bit columns, so no parameter added here is ever NULL. The primary key parameter is
 * added only for an update, which gives 38 parameters then and 37 for any other operation value.
 * The command is changed in place through rcmd and nothing else on it is set, so the command text,
 * connection and execution stay with the caller.
 */
using System;
using DORVAVO;
using System.Linq;
using System.Security;
using System.Data.SqlClient;
using System.Data;


namespace DORVAVO
{
    /// <summary>
    /// This class has been created to set sql parameters for  spP35Detail stored procedure
    /// <para> This class has been created to SetParameters on   corresponding table"/></para>
    /// </summary>
	class clsDALP35DetailParameter
	{
        /// <summary>
        /// This method is used to set sql parameters for    spP35Detail
        /// This method takes a single row from the typed dataset and validates the rows to ensure it is of the correct type
        /// and also maps the sql parameter names to the dataset colum names for selects, inserts and updates to the calling stored procedure
        /// </summary>
        /// <param name="rcmd" >Sql Command Object that the parameters values are being set onto</param>
        /// <param name="vdrP35Detail" >typed data row from dataset for table being passed </param>
        /// <param name="venmSQLOperation" >operation being performed on table</param>
        /// <returns>This method returns a flag indicating success of setting the parameters</returns>
        public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, Datasets.Standard.dstP35Detail.tblP35DetailRow vdrP35Detail, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Assume that the Parameters will be set
            bool blnParameterSet = true;

            // Every Add below writes straight into rcmd.Parameters. If a later step throws, the
            // parameters added before it stay on the command, and the caller receives the
            // exception rather than a partial-success flag.
            try
            {
                // Only the Update value adds the key. Every other enum value, Insert included,
                // skips this block and gets the same 37 column parameters.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull test, so a row passed for Update must have
                    // lngPKP35Detail set, because a typed dataset getter throws when its column is
                    // DBNull. The parameter uses the generic name @lngPK rather than the column
                    // name, so the update procedure must declare it under that name.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrP35Detail.lngPKP35Detail;
                }

                // The IsNull test must run before the typed property is read, because reading a
                // DBNull column through a typed row property throws and would end the whole
                // method. The test looks the column up by its name string, so a renamed column
                // fails at run time rather than at compile time.
                if (vdrP35Detail.IsNull("lngFKCompany"))
                {

                    // A missing foreign key is sent as 0, not as DBNull.Value, so the procedure
                    // cannot tell a row with no company link from one whose link is 0.
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {

                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrP35Detail.lngFKCompany;

                }


                // The Float columns from here on all share this pattern. A new one should copy it
                // with 0d as the null default, so that the boxed default is a double, matching the
                // double values the typed getters return for SqlDbType.Float.
                if (vdrP35Detail.IsNull("dblSAPRecovered"))
                {

                    // Example: a row whose dblSAPRecovered is DBNull yields @dblSAPRecovered =
                    // 0.0, and a row holding 125.5 yields 125.5. Either way exactly one parameter
                    // with this name is added.
                    rcmd.Parameters.Add("@dblSAPRecovered", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblSAPRecovered", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblSAPRecovered;

                }


                if (vdrP35Detail.IsNull("dblSAPCompensation"))
                {

                    rcmd.Parameters.Add("@dblSAPCompensation", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblSAPCompensation", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblSAPCompensation;

                }


                if (vdrP35Detail.IsNull("dblSMPRecovered"))
                {

                    rcmd.Parameters.Add("@dblSMPRecovered", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblSMPRecovered", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblSMPRecovered;

                }


                if (vdrP35Detail.IsNull("dblSMPCompensation"))
                {

                    rcmd.Parameters.Add("@dblSMPCompensation", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblSMPCompensation", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblSMPCompensation;

                }


                if (vdrP35Detail.IsNull("dblSPPRecovered"))
                {

                    rcmd.Parameters.Add("@dblSPPRecovered", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblSPPRecovered", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblSPPRecovered;

                }


                if (vdrP35Detail.IsNull("dblSPPCompensation"))
                {

                    rcmd.Parameters.Add("@dblSPPCompensation", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblSPPCompensation", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblSPPCompensation;

                }


                if (vdrP35Detail.IsNull("dblSSPRecovered"))
                {

                    rcmd.Parameters.Add("@dblSSPRecovered", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblSSPRecovered", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblSSPRecovered;

                }


                if (vdrP35Detail.IsNull("dblStatutoryFunding"))
                {

                    rcmd.Parameters.Add("@dblStatutoryFunding", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblStatutoryFunding", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblStatutoryFunding;

                }


                if (vdrP35Detail.IsNull("dblCISDeductions"))
                {

                    rcmd.Parameters.Add("@dblCISDeductions", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblCISDeductions", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblCISDeductions;

                }


                if (vdrP35Detail.IsNull("dblSubContractorDeductions"))
                {

                    rcmd.Parameters.Add("@dblSubContractorDeductions", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblSubContractorDeductions", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblSubContractorDeductions;

                }


                if (vdrP35Detail.IsNull("dblTaxNIAlreadyPaid"))
                {

                    rcmd.Parameters.Add("@dblTaxNIAlreadyPaid", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblTaxNIAlreadyPaid", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblTaxNIAlreadyPaid;

                }


                if (vdrP35Detail.IsNull("dblTaxAdvance"))
                {

                    rcmd.Parameters.Add("@dblTaxAdvance", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblTaxAdvance", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblTaxAdvance;

                }


                if (vdrP35Detail.IsNull("dblTaxCreditFunding"))
                {

                    rcmd.Parameters.Add("@dblTaxCreditFunding", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblTaxCreditFunding", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblTaxCreditFunding;

                }


                // dblTaxCredits and dblTaxCreditFunding each have their own null test, so one
                // being null has no effect on the value sent for the other.
                if (vdrP35Detail.IsNull("dblTaxCredits"))
                {

                    rcmd.Parameters.Add("@dblTaxCredits", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblTaxCredits", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblTaxCredits;

                }


                if (vdrP35Detail.IsNull("dblTotalNICs"))
                {

                    rcmd.Parameters.Add("@dblTotalNICs", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblTotalNICs", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblTotalNICs;

                }


                if (vdrP35Detail.IsNull("dblTotalTax"))
                {

                    rcmd.Parameters.Add("@dblTotalTax", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblTotalTax", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblTotalTax;

                }


                // dblTotalTaxandNIC is passed exactly as it is stored in the row. The method does
                // not derive it from dblTotalTax and dblTotalNICs or check it against them, so any
                // agreement among the three depends on what the row already holds.
                if (vdrP35Detail.IsNull("dblTotalTaxandNIC"))
                {

                    rcmd.Parameters.Add("@dblTotalTaxandNIC", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblTotalTaxandNIC", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblTotalTaxandNIC;

                }


                if (vdrP35Detail.IsNull("dblTotalSLoan"))
                {

                    rcmd.Parameters.Add("@dblTotalSLoan", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblTotalSLoan", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblTotalSLoan;

                }


                if (vdrP35Detail.IsNull("dblIncentivePayment"))
                {

                    rcmd.Parameters.Add("@dblIncentivePayment", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblIncentivePayment", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblIncentivePayment;

                }


                // The Bit columns default to false on null, so a flag that was never filled in
                // reaches the procedure as an explicit false rather than as unknown.
                if (vdrP35Detail.IsNull("blnP14Enclosed"))
                {

                    rcmd.Parameters.Add("@blnP14Enclosed", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnP14Enclosed", System.Data.SqlDbType.Bit).Value = vdrP35Detail.blnP14Enclosed;

                }

                if (vdrP35Detail.IsNull("blnFormForEveryone"))
                {

                    rcmd.Parameters.Add("@blnFormForEveryone", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnFormForEveryone", System.Data.SqlDbType.Bit).Value = vdrP35Detail.blnFormForEveryone;

                }

                if (vdrP35Detail.IsNull("blnFreeOfTaxPayments"))
                {

                    rcmd.Parameters.Add("@blnFreeOfTaxPayments", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnFreeOfTaxPayments", System.Data.SqlDbType.Bit).Value = vdrP35Detail.blnFreeOfTaxPayments;

                }

                if (vdrP35Detail.IsNull("blnExpensesorBenefits"))
                {

                    rcmd.Parameters.Add("@blnExpensesorBenefits", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnExpensesorBenefits", System.Data.SqlDbType.Bit).Value = vdrP35Detail.blnExpensesorBenefits;

                }

                if (vdrP35Detail.IsNull("blnEmpOutOfUK"))
                {

                    rcmd.Parameters.Add("@blnEmpOutOfUK", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnEmpOutOfUK", System.Data.SqlDbType.Bit).Value = vdrP35Detail.blnEmpOutOfUK;

                }

                // Each IsInc flag is read separately from its base flag. Nothing requires
                // blnEmpOutOfUK to be true before blnEmpOutOfUKIsInc is sent, so every combination
                // of the two passes through as found, including an IsInc of true beside a false
                // base flag.
                if (vdrP35Detail.IsNull("blnEmpOutOfUKIsInc"))
                {

                    rcmd.Parameters.Add("@blnEmpOutOfUKIsInc", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnEmpOutOfUKIsInc", System.Data.SqlDbType.Bit).Value = vdrP35Detail.blnEmpOutOfUKIsInc;

                }

                if (vdrP35Detail.IsNull("blnEmpPaidtoThirdParty"))
                {

                    rcmd.Parameters.Add("@blnEmpPaidtoThirdParty", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnEmpPaidtoThirdParty", System.Data.SqlDbType.Bit).Value = vdrP35Detail.blnEmpPaidtoThirdParty;

                }

                if (vdrP35Detail.IsNull("blnEmpPaidtoThirdPartyIsInc"))
                {

                    rcmd.Parameters.Add("@blnEmpPaidtoThirdPartyIsInc", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnEmpPaidtoThirdPartyIsInc", System.Data.SqlDbType.Bit).Value = vdrP35Detail.blnEmpPaidtoThirdPartyIsInc;

                }

                if (vdrP35Detail.IsNull("blnServicePayments"))
                {

                    rcmd.Parameters.Add("@blnServicePayments", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnServicePayments", System.Data.SqlDbType.Bit).Value = vdrP35Detail.blnServicePayments;

                }

                if (vdrP35Detail.IsNull("blnServicePaymentsIsInc"))
                {

                    rcmd.Parameters.Add("@blnServicePaymentsIsInc", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnServicePaymentsIsInc", System.Data.SqlDbType.Bit).Value = vdrP35Detail.blnServicePaymentsIsInc;

                }


                // lngNoParts breaks the run of flags. It is an Int column, so its null default is
                // the int 0, which matches SqlDbType.Int rather than 0d or false.
                if (vdrP35Detail.IsNull("lngNoParts"))
                {

                    rcmd.Parameters.Add("@lngNoParts", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {

                    rcmd.Parameters.Add("@lngNoParts", System.Data.SqlDbType.Int).Value = vdrP35Detail.lngNoParts;

                }

                // blnP38ADue and blnP11DDue come after lngNoParts rather than with the earlier
                // flags. They follow the same rule: false on null, otherwise the stored value.
                if (vdrP35Detail.IsNull("blnP38ADue"))
                {

                    rcmd.Parameters.Add("@blnP38ADue", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnP38ADue", System.Data.SqlDbType.Bit).Value = vdrP35Detail.blnP38ADue;

                }

                if (vdrP35Detail.IsNull("blnP11DDue"))
                {

                    rcmd.Parameters.Add("@blnP11DDue", System.Data.SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnP11DDue", System.Data.SqlDbType.Bit).Value = vdrP35Detail.blnP11DDue;

                }

                // The four Float columns at the end follow the same null-to-0d rule as the earlier
                // Float block. Because they come after the flags, the order of the parameter
                // collection is not grouped by type, and a maintainer matching it to the procedure
                // should go by name.
                if (vdrP35Detail.IsNull("dblOSPPRecovered"))
                {

                    rcmd.Parameters.Add("@dblOSPPRecovered", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblOSPPRecovered", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblOSPPRecovered;

                }


                if (vdrP35Detail.IsNull("dblOSPPCompensation"))
                {

                    rcmd.Parameters.Add("@dblOSPPCompensation", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblOSPPCompensation", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblOSPPCompensation;

                }


                if (vdrP35Detail.IsNull("dblASPPRecovered"))
                {

                    rcmd.Parameters.Add("@dblASPPRecovered", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblASPPRecovered", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblASPPRecovered;

                }


                if (vdrP35Detail.IsNull("dblASPPCompensation"))
                {

                    rcmd.Parameters.Add("@dblASPPCompensation", System.Data.SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblASPPCompensation", System.Data.SqlDbType.Float).Value = vdrP35Detail.dblASPPCompensation;

                }




            }

            catch (SqlException exc)
            {
                // The flag is set to false here, but the next statement rethrows, so false is
                // never returned. A caller sees either true or an exception.
                blnParameterSet = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                // This branch handles every non-SQL failure, such as the typed getter throwing for
                // a null key on Update. It behaves exactly like the SqlException branch above.
                blnParameterSet = false;
                throw (exc);
            }

            // Control reaches this line only when every Add succeeded, so the value returned here
            // is always true.
            return blnParameterSet;

        }
    }
}
