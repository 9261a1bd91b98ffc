using System;


using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Fills the pay tax credit parameters. Null keys and numbers become 0, so totals computed in
    /// SQL never meet a null.
    /// </summary>
    internal class clsDALPayTaxCreditParameter
    {
        public bool SetParameter(ref SqlCommand rcmd,
                                          dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit,
                                          clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnIsSuccessful = true;

            try
            {
                // ref keyword used for the parameters - since the command variable here is not created within this SetParameter() method
                // where it does not get returned back to the calling method unless we use the ref method
                // CR reference is in a file called dstPayTaxCredit.Designer.cs

                // if the operation is update we need to add a PK to the query - this section is never used for deletes as the deletes are in a differnet SP
                // for update only do we need this PK as a parameter
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Included for Update only; an insert row may leave this key unset.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPayTaxCredit.lngPKPayTaxCredit;
                }

                // we don't want to save a null value foreign key as part of the CRUD modifier for forms - for all foreign keys we want to add a parameter "unknown"/0 value if its null
                // this means we always have something in the FK contraint field 
                if (vdrPayTaxCredit.IsNull("lngFKPay"))
                {
                    // Null foreign keys become 0, which must be a valid key if the constraint is
                    // enforced.
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPayTaxCredit.lngFKPay;
                }

                if (vdrPayTaxCredit.IsNull("lngFKTaxCredit"))
                {
                    rcmd.Parameters.Add("@lngFKTaxCredit", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKTaxCredit", SqlDbType.Int).Value = vdrPayTaxCredit.lngFKTaxCredit;
                }

                // for other numeric values we require a "0" if the value is null - this is by design to AVOID nulls where we CAN so we know we always have data
                // only when we can't get around it do we ever allow nulls into our tables (our own choice - nulls are problematic) - this applies only in the DAL layer
                if(vdrPayTaxCredit.IsNull("lngDaysPaid")){
                    // this is how we add a parameter - important to note the @ symbol which we do NOT pass with the table name for the data column - the @ is added on here
                    rcmd.Parameters.Add("@lngDaysPaid", SqlDbType.Int).Value = 0;                  
                }
                else
                {
                    rcmd.Parameters.Add("@lngDaysPaid", SqlDbType.Int).Value = vdrPayTaxCredit.lngDaysPaid;
                }

                if(vdrPayTaxCredit.IsNull("dblDailyRate")){
                    // SqlDbType.Float maps to a C# double, so 0.00 is sent as the double 0 and
                    // values are not held to an exact decimal scale.
                    rcmd.Parameters.Add("@dblDailyRate", SqlDbType.Float).Value = 0.00;                  
                }
                else
                {
                    rcmd.Parameters.Add("@dblDailyRate", SqlDbType.Float).Value = vdrPayTaxCredit.dblDailyRate;
                }

                // A missing carried-forward value is saved as 0, so nothing downstream can tell
                // "none yet" from a real zero.
                if(vdrPayTaxCredit.IsNull("dblCFValueToDate")){
                    rcmd.Parameters.Add("@dblCFValueToDate", SqlDbType.Float).Value = 0.00;                  
                }
                else
                {
                    rcmd.Parameters.Add("@dblCFValueToDate", SqlDbType.Float).Value = vdrPayTaxCredit.dblCFValueToDate;
                }
                
                
            }
            catch (SqlException SqlExc)
            {
                blnIsSuccessful = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnIsSuccessful = false;
                throw Exc;
            }
            return blnIsSuccessful;
        }
    }
}
