/*
 * Maps one pay car benefit-in-kind row onto the parameters of a caller's SQL command so that row
 * can be inserted or updated. Only Update adds the key. Every other column is null-checked and
 * sent as its row value or a fallback: 0 for ints, 0.0 for floats, false for bits, an empty string
 * for text, and clsDefaultColumnValues.dtm_DEFAULT_VALUE for every date. Parameters are appended
 * in column order to whatever the command already holds.
 */
#region

using System;
using System.Data.SqlClient;
using DORVAVO;

#endregion

namespace DORVAVO
{
    internal class clsDALPayCarBenefitInKindParameter
    {
        /// <summary>
        /// The result is true once every parameter is bound, and a failure rethrows rather than
        /// returning false. The row is only read, never changed.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstPayCarBenefitInKind.tblPayCarBenefitInKindRow vdrPayCarBenefitInKind, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSucc = true;
            try
            {
                // @lngPK is read from lngPKPayCarBenefitInKind only on Update; an insert command
                // carries no key parameter.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrPayCarBenefitInKind.lngPKPayCarBenefitInKind;
                }
                // IsNull is tested by name first because a typed row's property getter throws when
                // its column holds DBNull.
                if (vdrPayCarBenefitInKind.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrPayCarBenefitInKind.lngFKEmployee;
                }
                // Text columns are added as NVarChar without a size, so the driver sizes each from
                // its value; null becomes an empty string.
                if (vdrPayCarBenefitInKind.IsNull("strMakeAndModel"))
                {
                    rcmd.Parameters.Add("@strMakeAndModel", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strMakeAndModel", System.Data.SqlDbType.NVarChar).Value = vdrPayCarBenefitInKind.strMakeAndModel;
                }
                if (vdrPayCarBenefitInKind.IsNull("strRegistrationNumber"))
                {
                    rcmd.Parameters.Add("@strRegistrationNumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strRegistrationNumber", System.Data.SqlDbType.NVarChar).Value = vdrPayCarBenefitInKind.strRegistrationNumber;
                }
                // Null dates are replaced by the shared default from clsDefaultColumnValues
                // instead of DBNull, so every date parameter carries a value. That default must
                // fall within SQL DateTime's range, which starts at 1 January 1753, or execution
                // fails.
                if (vdrPayCarBenefitInKind.IsNull("dtmRegistrationDate"))
                {
                    rcmd.Parameters.Add("@dtmRegistrationDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmRegistrationDate", System.Data.SqlDbType.DateTime).Value = vdrPayCarBenefitInKind.dtmRegistrationDate;
                }
                // CO2 emissions go as a Float; null becomes 0.0, which looks the same as a stored
                // zero once saved.
                if (vdrPayCarBenefitInKind.IsNull("dblCO2Emissions"))
                {
                    rcmd.Parameters.Add("@dblCO2Emissions", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCO2Emissions", System.Data.SqlDbType.Float).Value = vdrPayCarBenefitInKind.dblCO2Emissions;
                }
                // This flag is stored separately from dblCO2Emissions, and nothing here relates
                // the two, so a row may carry both a figure and the flag set.
                if (vdrPayCarBenefitInKind.IsNull("blnNoApprovedCO2EmissionsFigure"))
                {
                    rcmd.Parameters.Add("@blnNoApprovedCO2EmissionsFigure", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNoApprovedCO2EmissionsFigure", System.Data.SqlDbType.Bit).Value = vdrPayCarBenefitInKind.blnNoApprovedCO2EmissionsFigure;
                }
                // Engine size is an Int; null is sent as 0.
                if (vdrPayCarBenefitInKind.IsNull("lngEngineSize"))
                {
                    rcmd.Parameters.Add("@lngEngineSize", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEngineSize", System.Data.SqlDbType.Int).Value = vdrPayCarBenefitInKind.lngEngineSize;
                }
                // The fuel or power type enumeration is sent as its integer value, with null
                // mapping to 0.
                if (vdrPayCarBenefitInKind.IsNull("lngenmFuelOrPowerType"))
                {
                    rcmd.Parameters.Add("@lngenmFuelOrPowerType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmFuelOrPowerType", System.Data.SqlDbType.Int).Value = vdrPayCarBenefitInKind.lngenmFuelOrPowerType;
                }
                // Availability dates are sent as stored. No check here ensures dtmAvailableFrom
                // comes before dtmAvailableTo, and a null end date gets the same default as a null
                // start.
                if (vdrPayCarBenefitInKind.IsNull("dtmAvailableFrom"))
                {
                    rcmd.Parameters.Add("@dtmAvailableFrom", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmAvailableFrom", System.Data.SqlDbType.DateTime).Value = vdrPayCarBenefitInKind.dtmAvailableFrom;
                }
                if (vdrPayCarBenefitInKind.IsNull("dtmAvailableTo"))
                {
                    rcmd.Parameters.Add("@dtmAvailableTo", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmAvailableTo", System.Data.SqlDbType.DateTime).Value = vdrPayCarBenefitInKind.dtmAvailableTo;
                }
                // List and accessories prices are passed through as doubles; nothing is added or
                // netted here.
                if (vdrPayCarBenefitInKind.IsNull("dblListPrice"))
                {
                    rcmd.Parameters.Add("@dblListPrice", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblListPrice", System.Data.SqlDbType.Float).Value = vdrPayCarBenefitInKind.dblListPrice;
                }
                if (vdrPayCarBenefitInKind.IsNull("dblAccessoriesPrice"))
                {
                    rcmd.Parameters.Add("@dblAccessoriesPrice", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAccessoriesPrice", System.Data.SqlDbType.Float).Value = vdrPayCarBenefitInKind.dblAccessoriesPrice;
                }
                // Capital contributions and private-use payments are likewise copied as stored.
                // For example, a list price of 20000 with contributions of 5000 still sends 20000
                // and 5000 rather than a net 15000.
                if (vdrPayCarBenefitInKind.IsNull("dblCapitalContributions"))
                {
                    rcmd.Parameters.Add("@dblCapitalContributions", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCapitalContributions", System.Data.SqlDbType.Float).Value = vdrPayCarBenefitInKind.dblCapitalContributions;
                }
                if (vdrPayCarBenefitInKind.IsNull("dblAmountPaidForPrivateUse"))
                {
                    rcmd.Parameters.Add("@dblAmountPaidForPrivateUse", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAmountPaidForPrivateUse", System.Data.SqlDbType.Float).Value = vdrPayCarBenefitInKind.dblAmountPaidForPrivateUse;
                }
                // The free fuel status enumeration travels as an Int and defaults to 0 when null.
                if (vdrPayCarBenefitInKind.IsNull("lngenmFreeFuelStatus"))
                {
                    rcmd.Parameters.Add("@lngenmFreeFuelStatus", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmFreeFuelStatus", System.Data.SqlDbType.Int).Value = vdrPayCarBenefitInKind.lngenmFreeFuelStatus;
                }
                // Both free fuel dates fall back to the shared date default, independently of the
                // status sent above.
                if (vdrPayCarBenefitInKind.IsNull("dtmDateFreeFuelProvided"))
                {
                    rcmd.Parameters.Add("@dtmDateFreeFuelProvided", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateFreeFuelProvided", System.Data.SqlDbType.DateTime).Value = vdrPayCarBenefitInKind.dtmDateFreeFuelProvided;
                }
                if (vdrPayCarBenefitInKind.IsNull("dtmDateFreeFuelWithdrawn"))
                {
                    rcmd.Parameters.Add("@dtmDateFreeFuelWithdrawn", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateFreeFuelWithdrawn", System.Data.SqlDbType.DateTime).Value = vdrPayCarBenefitInKind.dtmDateFreeFuelWithdrawn;
                }
                // The checksum is forwarded exactly as the row holds it; it is not computed or
                // checked here.
                if (vdrPayCarBenefitInKind.IsNull("strCheckSum"))
                {
                    rcmd.Parameters.Add("@strCheckSum", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCheckSum", System.Data.SqlDbType.NVarChar).Value = vdrPayCarBenefitInKind.strCheckSum;
                }
                // Created and modified timestamps come from the row, not from the clock, so the
                // caller must set them before this call if they are to be current.
                if (vdrPayCarBenefitInKind.IsNull("dtmCreated"))
                {
                    rcmd.Parameters.Add("@dtmCreated", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreated", System.Data.SqlDbType.DateTime).Value = vdrPayCarBenefitInKind.dtmCreated;
                }
                if (vdrPayCarBenefitInKind.IsNull("dtmModified"))
                {
                    rcmd.Parameters.Add("@dtmModified", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmModified", System.Data.SqlDbType.DateTime).Value = vdrPayCarBenefitInKind.dtmModified;
                }
                // Cash equivalents are sent as held in the row; none is derived from the prices
                // above.
                if (vdrPayCarBenefitInKind.IsNull("dblCashEquivalent"))
                {
                    rcmd.Parameters.Add("@dblCashEquivalent", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCashEquivalent", System.Data.SqlDbType.Float).Value = vdrPayCarBenefitInKind.dblCashEquivalent;
                }
                // Brought-forward values are separate parameters, so the current and
                // brought-forward figures each default to 0.0 on their own.
                if (vdrPayCarBenefitInKind.IsNull("dblBFCashEquivalent"))
                {
                    rcmd.Parameters.Add("@dblBFCashEquivalent", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFCashEquivalent", System.Data.SqlDbType.Float).Value = vdrPayCarBenefitInKind.dblBFCashEquivalent;
                }
                // lngFKPay and lngFKEmployee are independent keys, and each null becomes 0 without
                // reference to the other.
                if (vdrPayCarBenefitInKind.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", System.Data.SqlDbType.Int).Value = vdrPayCarBenefitInKind.lngFKPay;
                }
                // Fuel cash equivalents follow the same pass-through, null-to-0.0 rule as the car
                // cash equivalents.
                if (vdrPayCarBenefitInKind.IsNull("dblFuelCashEquivalent"))
                {
                    rcmd.Parameters.Add("@dblFuelCashEquivalent", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblFuelCashEquivalent", System.Data.SqlDbType.Float).Value = vdrPayCarBenefitInKind.dblFuelCashEquivalent;
                }
                if (vdrPayCarBenefitInKind.IsNull("dblBFFuelCashEquivalent"))
                {
                    rcmd.Parameters.Add("@dblBFFuelCashEquivalent", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFFuelCashEquivalent", System.Data.SqlDbType.Float).Value = vdrPayCarBenefitInKind.dblBFFuelCashEquivalent;
                }
                // The employee-level benefit key is the last parameter added; a null sends 0.
                if (vdrPayCarBenefitInKind.IsNull("lngFKEmployeeCarBenefitInKind"))
                {
                    rcmd.Parameters.Add("@lngFKEmployeeCarBenefitInKind", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployeeCarBenefitInKind", System.Data.SqlDbType.Int).Value = vdrPayCarBenefitInKind.lngFKEmployeeCarBenefitInKind;
                }
            }
            catch (SqlException e)
            {
                // An exception at any point leaves the parameters bound so far on the command as
                // it leaves the method.
                blnSucc = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSucc = false;
                throw e;
            }
            return blnSucc;
        }
    }
}
