/*
 * Builds the parameters for the employee benefit-in-kind insert and update procedures from either
 * of two sources: a typed DataRow or a Lists.Table.EmployeeBenefitInKind object. Both overloads
 * add the same parameter names with the same SQL types, adding @lngPK only for Update, so either
 * source can drive the same procedure. The DataRow overload replaces each null column with a fixed
 * value, while the object overload passes members through and substitutes only for a null
 * description.
 */
using System;
using System.Data.SqlClient;

namespace DORVAVO
{
    internal class clsDALEmployeeBenefitInKindParameter
    {
        #region Public Methods

        /// <summary>
        /// Each column is checked with IsNull before its typed property is read, because that
        /// property throws StrongTypingException on DBNull. When the method returns, it returns
        /// true; any exception propagates.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow vdrEmployeeBenefitInKind, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSucceed = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // primary key - for update only
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrEmployeeBenefitInKind.lngPKEmployeeBenefitInKind;
                }             

                // lngFKEmployee
                if (vdrEmployeeBenefitInKind.IsNull("lngFKEmployee")) 
                {
                    // A null integer column, such as the employee key or the benefit type, is sent
                    // as 0, so NULL never reaches the procedure for these parameters.
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrEmployeeBenefitInKind.lngFKEmployee;
                }

                // lngenmBenefitInKindType
                if (vdrEmployeeBenefitInKind.IsNull("lngenmBenefitInKindType")) 
                {
                    rcmd.Parameters.Add("@lngenmBenefitInKindType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmBenefitInKindType", System.Data.SqlDbType.Int).Value = vdrEmployeeBenefitInKind.lngenmBenefitInKindType;
                }

                // dblValue1
                if (vdrEmployeeBenefitInKind.IsNull("dblValue1")) 
                {
                    // 0d makes the substitute a double, the CLR type that corresponds to
                    // SqlDbType.Float.
                    rcmd.Parameters.Add("@dblValue1", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblValue1", System.Data.SqlDbType.Float).Value = vdrEmployeeBenefitInKind.dblValue1;
                }

                // dblValue2
                if (vdrEmployeeBenefitInKind.IsNull("dblValue2")) 
                {
                    rcmd.Parameters.Add("@dblValue2", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblValue2", System.Data.SqlDbType.Float).Value = vdrEmployeeBenefitInKind.dblValue2;
                }

                // strBenefitInKindDescription
                if (vdrEmployeeBenefitInKind.IsNull("strBenefitInKindDescription")) 
                {
                    rcmd.Parameters.Add("@strBenefitInKindDescription", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBenefitInKindDescription", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeBenefitInKind.strBenefitInKindDescription;
                }

                // dtmCreated
                if (vdrEmployeeBenefitInKind.IsNull("dtmCreated"))
                {
                    // A null date is replaced by clsDefaultColumnValues.dtm_DEFAULT_VALUE instead
                    // of NULL, so changing that constant changes what a null date stores here.
                    rcmd.Parameters.Add("@dtmCreated", System.Data.SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreated", System.Data.SqlDbType.DateTime).Value = vdrEmployeeBenefitInKind.dtmCreated;
                }

                 // dtmUpdated
                if (vdrEmployeeBenefitInKind.IsNull("dtmUpdated"))
                {
                    rcmd.Parameters.Add("@dtmUpdated", System.Data.SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmUpdated", System.Data.SqlDbType.DateTime).Value = vdrEmployeeBenefitInKind.dtmUpdated;
                }

                // dblAnnualTaxableBenefit
                if (vdrEmployeeBenefitInKind.IsNull("dblAnnualTaxableBenefit")) 
                {
                    rcmd.Parameters.Add("@dblAnnualTaxableBenefit", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAnnualTaxableBenefit", System.Data.SqlDbType.Float).Value = vdrEmployeeBenefitInKind.dblAnnualTaxableBenefit;
                }
                
                // blnStopPayrollingBenefit
                if (vdrEmployeeBenefitInKind.IsNull("blnStopPayrollingBenefit"))
                {
                    // A null stop flag is sent as false, which the database cannot tell apart from
                    // a flag that was cleared on purpose.
                    rcmd.Parameters.Add("@blnStopPayrollingBenefit", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnStopPayrollingBenefit", System.Data.SqlDbType.Bit).Value = vdrEmployeeBenefitInKind.blnStopPayrollingBenefit;
                }
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                blnSucceed = false;
                throw er;
            }

            return blnSucceed;
        }

        public bool SetParameter(ref SqlCommand rcmd, Lists.Table.EmployeeBenefitInKind vobjEmployeeBenefitInKind, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSucceed = true;

            // dtmCreated and dtmUpdated are sent unchecked. A value below the SQL Server datetime
            // minimum, such as DateTime.MinValue, is outside the SqlDbType.DateTime range and
            // makes execution fail.
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // primary key - for update only
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vobjEmployeeBenefitInKind.lngPKEmployeeBenefitInKind;
                }  
                
                // lngFKEmployee
                rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vobjEmployeeBenefitInKind.lngFKEmployee;

                // lngenmBenefitInKindType
                rcmd.Parameters.Add("@lngenmBenefitInKindType", System.Data.SqlDbType.Int).Value = vobjEmployeeBenefitInKind.lngenmBenefitInKindType;

                // dblValue1
                rcmd.Parameters.Add("@dblValue1", System.Data.SqlDbType.Float).Value = vobjEmployeeBenefitInKind.dblValue1;

                // dblValue2
                rcmd.Parameters.Add("@dblValue2", System.Data.SqlDbType.Float).Value = vobjEmployeeBenefitInKind.dblValue2;

                // strBenefitInKindDescription
                if (vobjEmployeeBenefitInKind.strBenefitInKindDescription == null) 
                {
                    // A null string must be swapped here because a SqlParameter whose Value is
                    // null is treated as not supplied, not as SQL NULL, and the procedure would
                    // then use its default or reject the call.
                    rcmd.Parameters.Add("@strBenefitInKindDescription", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBenefitInKindDescription", System.Data.SqlDbType.NVarChar).Value = vobjEmployeeBenefitInKind.strBenefitInKindDescription;
                }
            
                // dtmCreated
                rcmd.Parameters.Add("@dtmCreated", System.Data.SqlDbType.DateTime).Value = vobjEmployeeBenefitInKind.dtmCreated;

                // dtmUpdated
                rcmd.Parameters.Add("@dtmUpdated", System.Data.SqlDbType.DateTime).Value = vobjEmployeeBenefitInKind.dtmUpdated;

                // dblAnnualTaxableBenefit
                rcmd.Parameters.Add("@dblAnnualTaxableBenefit", System.Data.SqlDbType.Float).Value = vobjEmployeeBenefitInKind.dblAnnualTaxableBenefit;
                
                // blnStopPayrollingBenefit
                rcmd.Parameters.Add("@blnStopPayrollingBenefit", System.Data.SqlDbType.Bit).Value = vobjEmployeeBenefitInKind.blnStopPayrollingBenefit;
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                blnSucceed = false;
                throw er;
            }

            // Like the DataRow overload, it returns true whenever it returns; any exception
            // reaches the caller.
            return blnSucceed;
        }

        #endregion
    }
}
