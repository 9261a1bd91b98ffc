/*
 * Fills a SqlCommand's parameter collection from one typed employee SPP row, ready for the caller
 * to execute. The method walks the row's columns in a fixed order, checking each with IsNull
 * before reading the typed property and substituting a typed default for nulls: false for Bit
 * columns, 0 for Int and Float columns, and clsDefaultColumnValues.dtm_DEFAULT_VALUE for DateTime
 * columns. An Update adds the row's key as @lngPK first. The class holds no state, and the command
 * belongs to the caller.
 */
using System;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALEmployeeSPPParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool SetParameter = true;

            try
            {
                // Only the Update value adds @lngPK from lngPKEmployeeSPP; every other operation
                // value leaves the key out.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrEmployeeSPP.lngPKEmployeeSPP;
                }
                if (vdrEmployeeSPP.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrEmployeeSPP.lngFKEmployee;
                }
                // Bit columns fall back to false when null, so a missing blnAdoption is stored the
                // same as an explicit false.
                if (vdrEmployeeSPP.IsNull("blnAdoption"))
                {
                    rcmd.Parameters.Add("@blnAdoption", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAdoption", System.Data.SqlDbType.Bit).Value = vdrEmployeeSPP.blnAdoption;
                }
                // Null dates become the shared clsDefaultColumnValues.dtm_DEFAULT_VALUE rather
                // than DBNull, so after the write a null date and that default value cannot be
                // told apart in the table.
                if (vdrEmployeeSPP.IsNull("dtmMatchNotified"))
                {
                    rcmd.Parameters.Add("@dtmMatchNotified", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmMatchNotified", System.Data.SqlDbType.DateTime).Value = vdrEmployeeSPP.dtmMatchNotified;
                }
                if (vdrEmployeeSPP.IsNull("dtmExpectedDate"))
                {
                    rcmd.Parameters.Add("@dtmExpectedDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmExpectedDate", System.Data.SqlDbType.DateTime).Value = vdrEmployeeSPP.dtmExpectedDate;
                }
                if (vdrEmployeeSPP.IsNull("dtmActualDate"))
                {
                    rcmd.Parameters.Add("@dtmActualDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmActualDate", System.Data.SqlDbType.DateTime).Value = vdrEmployeeSPP.dtmActualDate;
                }
                if (vdrEmployeeSPP.IsNull("blnStillBirth"))
                {
                    rcmd.Parameters.Add("@blnStillBirth", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnStillBirth", System.Data.SqlDbType.Bit).Value = vdrEmployeeSPP.blnStillBirth;
                }
                if (vdrEmployeeSPP.IsNull("dtmNotifiedLeaveStart"))
                {
                    rcmd.Parameters.Add("@dtmNotifiedLeaveStart", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmNotifiedLeaveStart", System.Data.SqlDbType.DateTime).Value = vdrEmployeeSPP.dtmNotifiedLeaveStart;
                }
                if (vdrEmployeeSPP.IsNull("dtmSPPStop"))
                {
                    rcmd.Parameters.Add("@dtmSPPStop", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSPPStop", System.Data.SqlDbType.DateTime).Value = vdrEmployeeSPP.dtmSPPStop;
                }
                // lngBasicAdjustment goes out as Int with 0 for null, and like
                // dblAverageWeeklyEarnings and dblLEL below it falls back to zero.
                if (vdrEmployeeSPP.IsNull("lngBasicAdjustment"))
                {
                    rcmd.Parameters.Add("@lngBasicAdjustment", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngBasicAdjustment", System.Data.SqlDbType.Int).Value = vdrEmployeeSPP.lngBasicAdjustment;
                }
                if (vdrEmployeeSPP.IsNull("dblAverageWeeklyEarnings"))
                {
                    rcmd.Parameters.Add("@dblAverageWeeklyEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAverageWeeklyEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeSPP.dblAverageWeeklyEarnings;
                }
                if (vdrEmployeeSPP.IsNull("blnSC3Provided"))
                {
                    rcmd.Parameters.Add("@blnSC3Provided", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSC3Provided", System.Data.SqlDbType.Bit).Value = vdrEmployeeSPP.blnSC3Provided;
                }
                if (vdrEmployeeSPP.IsNull("dblLEL"))
                {
                    rcmd.Parameters.Add("@dblLEL", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLEL", System.Data.SqlDbType.Float).Value = vdrEmployeeSPP.dblLEL;
                }
                // dtmNotifiedLeaveEnd is added last, after dblLEL, rather than next to
                // dtmNotifiedLeaveStart; SqlClient matches named parameters by name, not position,
                // so the order here does not affect binding.
                if (vdrEmployeeSPP.IsNull("dtmNotifiedLeaveEnd"))
                {
                    rcmd.Parameters.Add("@dtmNotifiedLeaveEnd", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmNotifiedLeaveEnd", System.Data.SqlDbType.DateTime).Value = vdrEmployeeSPP.dtmNotifiedLeaveEnd;
                }
            }
            catch (SqlException e)
            {
                // A failure partway through propagates to the caller with the parameters added so
                // far still on rcmd, leaving the command partly filled.
                SetParameter = false;
                throw e;
            }
            catch (Exception e)
            {
                SetParameter = false;
                throw e;
            }
            // Reached only after all parameters were added.
            return SetParameter;
        }

    }
}
