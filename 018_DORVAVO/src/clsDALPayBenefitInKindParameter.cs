/*
 * Fills a SqlCommand's parameter collection from one benefit-in-kind pay row, ready for an insert
 * or an update. When the operation is Update, @lngPK is added first. After that, one parameter is
 * added for each column, in a fixed order. A null column is never sent as NULL: it becomes 0 for
 * integers, 0d for floats, or the shared default date held by clsDefaultColumnValues. The command
 * is passed by ref and its parameter collection is only appended to, so the caller supplies a
 * command whose SQL text uses these parameter names.
 */
using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Sets parameters into SqlCommand objects for clsDALPayBenefitInKind
    /// </summary>
    class clsDALPayBenefitInKindParameter
    {
        #region Public Methods
        /// <summary>
        /// Sets parameters for the command for the PayBenefitInKind dataset table (tblPayBenefitInKind)
        /// </summary>
        /// <param name="rcmd">Command object to fill with parameters</param>
        /// <param name="vdrPayBenefitInKind">PayBenefitInKind row to set parameters from</param>
        /// <param name="venmSQLOperation">Current SQL operation for parameters</param>
        /// <returns>True if no exception filling parameters, otherwise false</returns>
        public bool SetParameter(ref SqlCommand rcmd, dstPayBenefitInKind.tblPayBenefitInKindRow vdrPayBenefitInKind,
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts as true and is returned only when every Add succeeds, because both catch
            // blocks rethrow.
            bool blnReturn = true;

            // Any failure while adding parameters (for example a column name missing from the
            // row's table) is passed on to the caller as an exception.
            try
            {
                //Update specific parameter
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Only the Update path adds the key, taken from the row's own primary key, so
                    // an insert command never receives @lngPK.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPayBenefitInKind.lngPKPayBenefitInKind;
                }

                //Add remaining parameters for update and insert commands
                //------------------------- SET PARAMATERS -------------------------------
                if (vdrPayBenefitInKind.IsNull("lngFKEmployee"))
                {
                    // The null check comes before the typed property because reading a typed
                    // DataSet property of a null column throws. A row with no employee is
                    // therefore written with @lngFKEmployee = 0, not NULL.
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrPayBenefitInKind.lngFKEmployee;
                }
                // The benefit type is stored as an integer enum value, and a missing value becomes
                // 0.
                if (vdrPayBenefitInKind.IsNull("lngenmBenefitInKindType"))
                {
                    rcmd.Parameters.Add("@lngenmBenefitInKindType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmBenefitInKindType", SqlDbType.Int).Value = vdrPayBenefitInKind.lngenmBenefitInKindType;
                }
                if (vdrPayBenefitInKind.IsNull("dblValue1"))
                {
                    // The literal 0d keeps the boxed value a double, which matches the 8-byte SQL
                    // Float type used by every dbl column here.
                    rcmd.Parameters.Add("@dblValue1", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblValue1", SqlDbType.Float).Value = vdrPayBenefitInKind.dblValue1;
                }
                if (vdrPayBenefitInKind.IsNull("dblValue2"))
                {
                    rcmd.Parameters.Add("@dblValue2", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblValue2", SqlDbType.Float).Value = vdrPayBenefitInKind.dblValue2;
                }
                if (vdrPayBenefitInKind.IsNull("dblAmountMadeGood"))
                {
                    rcmd.Parameters.Add("@dblAmountMadeGood", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAmountMadeGood", SqlDbType.Float).Value = vdrPayBenefitInKind.dblAmountMadeGood;
                }
                if (vdrPayBenefitInKind.IsNull("dblCashEquivalent"))
                {
                    rcmd.Parameters.Add("@dblCashEquivalent", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCashEquivalent", SqlDbType.Float).Value = vdrPayBenefitInKind.dblCashEquivalent;
                }
                if (vdrPayBenefitInKind.IsNull("dtmCreated"))
                {
                    // A missing creation date is replaced by the shared default date, not NULL, so
                    // the column always gets a DateTime value.
                    rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = vdrPayBenefitInKind.dtmCreated;
                }
                if (vdrPayBenefitInKind.IsNull("dtmModified"))
                {
                    rcmd.Parameters.Add("@dtmModified", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmModified", SqlDbType.DateTime).Value = vdrPayBenefitInKind.dtmModified;
                }
                // The BF columns follow the same rule as their non-BF counterparts: a null is
                // written as 0d.
                if (vdrPayBenefitInKind.IsNull("dblBFAmountMadeGood"))
                {
                    rcmd.Parameters.Add("@dblBFAmountMadeGood", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFAmountMadeGood", SqlDbType.Float).Value = vdrPayBenefitInKind.dblBFAmountMadeGood;
                }
                if (vdrPayBenefitInKind.IsNull("dblBFCashEquivalent"))
                {
                    rcmd.Parameters.Add("@dblBFCashEquivalent", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFCashEquivalent", SqlDbType.Float).Value = vdrPayBenefitInKind.dblBFCashEquivalent;
                }
                if (vdrPayBenefitInKind.IsNull("lngFKPay"))
                {
                    // A row not yet linked to a pay record is written with @lngFKPay = 0.
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPayBenefitInKind.lngFKPay;
                }
                if (vdrPayBenefitInKind.IsNull("dblTaxableBenefit"))
                {
                    rcmd.Parameters.Add("@dblTaxableBenefit", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTaxableBenefit", SqlDbType.Float).Value = vdrPayBenefitInKind.dblTaxableBenefit;
                }
                if (vdrPayBenefitInKind.IsNull("dblBFTaxableBenefit"))
                {
                    rcmd.Parameters.Add("@dblBFTaxableBenefit", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFTaxableBenefit", SqlDbType.Float).Value = vdrPayBenefitInKind.dblBFTaxableBenefit;
                }
                if (vdrPayBenefitInKind.IsNull("dblCurrentAnnualTaxableBenefit"))
                {
                    rcmd.Parameters.Add("@dblCurrentAnnualTaxableBenefit", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCurrentAnnualTaxableBenefit", SqlDbType.Float).Value = vdrPayBenefitInKind.dblCurrentAnnualTaxableBenefit;
                }
                // Null link to the employee benefit-in-kind record becomes 0, like the other
                // foreign keys above.
                if (vdrPayBenefitInKind.IsNull("lngFKEmployeeBenefitInKind"))
                {
                    rcmd.Parameters.Add("@lngFKEmployeeBenefitInKind", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployeeBenefitInKind", SqlDbType.Int).Value = vdrPayBenefitInKind.lngFKEmployeeBenefitInKind;
                }
                //------------------------------------------------------------------------
            }
            catch (SqlException sqe)
            {
                // The exception is thrown again, so the caller receives it and this method returns
                // nothing.
                blnReturn = false;
                throw sqe;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            // This is reached only when all parameters were added, so the value here is true.
            return blnReturn;
        }
        #endregion Public Methods

    }
}
