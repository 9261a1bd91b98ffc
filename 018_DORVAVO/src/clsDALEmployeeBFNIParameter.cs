/*
 * Copies one typed employee BFNI row into named SqlCommand parameters so the caller can execute
 * the command against the table's columns. The single method works column by column: each column
 * is checked with IsNull before its typed property is read, and a null becomes a zero of the
 * parameter's type, so no parameter added here carries DBNull. The primary key is added only for
 * an update, ahead of the data columns. The caller owns and later executes the command; this class
 * only fills its parameter collection and keeps no state between calls.
 */
using System;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so one instance can serve any number of rows; each call writes only to the
    /// command it is given.
    /// </summary>
    internal class clsDALEmployeeBFNIParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts true and is returned only on the normal path; any exception leaves through
            // the catch blocks instead, so a caller that receives a value got every parameter
            // added.
            bool SetParameter = true;

            try
            {
                // Only the Update value sends the key as @lngPK, taken from lngPKEmployeeBFNI; for
                // any other operation value no key parameter is added, so the command text used in
                // that case must not expect one.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrEmployeeBFNI.lngPKEmployeeBFNI;
                }
                // The IsNull check has to come before the typed property, because the generated
                // typed-row property throws a StrongTypingException when the column holds DBNull.
                // Example: a row whose lngFKEmployee is null sends @lngFKEmployee = 0, and one
                // holding 42 sends 42.
                if (vdrEmployeeBFNI.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrEmployeeBFNI.lngFKEmployee;
                }
                // The name passed to IsNull must match the dataset column exactly;
                // DataRow.IsNull(string) throws for an unknown name, and that exception is
                // rethrown by the catch below.
                if (vdrEmployeeBFNI.IsNull("lngFKLUNICode"))
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", System.Data.SqlDbType.Int).Value = vdrEmployeeBFNI.lngFKLUNICode;
                }
                // Float parameters map to .NET double, so nulls are written as the double literal
                // 0d. After the write a null column and a real zero look the same: dblNIGross null
                // and dblNIGross 0.0 both reach the database as 0.
                if (vdrEmployeeBFNI.IsNull("dblNIGross"))
                {
                    rcmd.Parameters.Add("@dblNIGross", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIGross", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblNIGross;
                }
                if (vdrEmployeeBFNI.IsNull("dblNIEe"))
                {
                    rcmd.Parameters.Add("@dblNIEe", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIEe", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblNIEe;
                }
                if (vdrEmployeeBFNI.IsNull("dblNIEr"))
                {
                    rcmd.Parameters.Add("@dblNIEr", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIEr", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblNIEr;
                }
                if (vdrEmployeeBFNI.IsNull("dblNITotal"))
                {
                    rcmd.Parameters.Add("@dblNITotal", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNITotal", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblNITotal;
                }
                if (vdrEmployeeBFNI.IsNull("dblNIEeRebate"))
                {
                    rcmd.Parameters.Add("@dblNIEeRebate", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIEeRebate", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblNIEeRebate;
                }
                if (vdrEmployeeBFNI.IsNull("dblNIErRebate"))
                {
                    rcmd.Parameters.Add("@dblNIErRebate", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIErRebate", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblNIErRebate;
                }
                // The earnings columns from here on follow the same null-to-zero rule; each
                // if/else pair adds its parameter exactly once, so every name appears once per
                // call whichever branch runs.
                if (vdrEmployeeBFNI.IsNull("dblNIEarnings"))
                {
                    rcmd.Parameters.Add("@dblNIEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblNIEarnings;
                }
                if (vdrEmployeeBFNI.IsNull("dblLELToETEarnings"))
                {
                    rcmd.Parameters.Add("@dblLELToETEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLELToETEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblLELToETEarnings;
                }
                if (vdrEmployeeBFNI.IsNull("dblETToUELEarnings"))
                {
                    rcmd.Parameters.Add("@dblETToUELEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblETToUELEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblETToUELEarnings;
                }
                if (vdrEmployeeBFNI.IsNull("dblAboveUEL"))
                {
                    rcmd.Parameters.Add("@dblAboveUEL", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAboveUEL", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblAboveUEL;
                }
                if (vdrEmployeeBFNI.IsNull("dblUpToLELEarnings"))
                {
                    rcmd.Parameters.Add("@dblUpToLELEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblUpToLELEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblUpToLELEarnings;
                }
                if (vdrEmployeeBFNI.IsNull("dblLELToEeTEarnings"))
                {
                    rcmd.Parameters.Add("@dblLELToEeTEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLELToEeTEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblLELToEeTEarnings;
                }
                if (vdrEmployeeBFNI.IsNull("dblEeTToErTEarnings"))
                {
                    rcmd.Parameters.Add("@dblEeTToErTEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEeTToErTEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblEeTToErTEarnings;
                }
                if (vdrEmployeeBFNI.IsNull("dblErTToUELEarnings"))
                {
                    rcmd.Parameters.Add("@dblErTToUELEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblErTToUELEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblErTToUELEarnings;
                }
                // lngNICodeOrder is the only Int column after the two foreign keys, so its null
                // case writes an int 0 rather than 0d to match SqlDbType.Int.
                if (vdrEmployeeBFNI.IsNull("lngNICodeOrder"))
                {
                    rcmd.Parameters.Add("@lngNICodeOrder", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNICodeOrder", System.Data.SqlDbType.Int).Value = vdrEmployeeBFNI.lngNICodeOrder;
                }
                if (vdrEmployeeBFNI.IsNull("dblET2UAP"))
                {
                    rcmd.Parameters.Add("@dblET2UAP", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblET2UAP", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblET2UAP;
                }
                if (vdrEmployeeBFNI.IsNull("dblUAP2UEL"))
                {
                    rcmd.Parameters.Add("@dblUAP2UEL", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblUAP2UEL", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblUAP2UEL;
                }

                // The columns from here to dblSecTToUELEarnings keep the same Float-with-0d
                // pattern; a column added to the table needs its own IsNull pair, with a parameter
                // name matching what the command text uses.
                if (vdrEmployeeBFNI.IsNull("dblLELToSecTEarnings"))
                {
                    rcmd.Parameters.Add("@dblLELToSecTEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLELToSecTEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblLELToSecTEarnings;
                }
                if (vdrEmployeeBFNI.IsNull("dblSecTToPriTEarnings"))
                {
                    rcmd.Parameters.Add("@dblSecTToPriTEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSecTToPriTEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblSecTToPriTEarnings;
                }
                if (vdrEmployeeBFNI.IsNull("dblPriTToUAPEarnings"))
                {
                    rcmd.Parameters.Add("@dblPriTToUAPEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPriTToUAPEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblPriTToUAPEarnings;
                }
                if (vdrEmployeeBFNI.IsNull("dblLELToPriTEarnings"))
                {
                    rcmd.Parameters.Add("@dblLELToPriTEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLELToPriTEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblLELToPriTEarnings;
                }
                if (vdrEmployeeBFNI.IsNull("dblPriTToSecTEarnings"))
                {
                    rcmd.Parameters.Add("@dblPriTToSecTEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPriTToSecTEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblPriTToSecTEarnings;
                }
                if (vdrEmployeeBFNI.IsNull("dblSecTToUAPEarnings"))
                {
                    rcmd.Parameters.Add("@dblSecTToUAPEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSecTToUAPEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblSecTToUAPEarnings;
                }
                if (vdrEmployeeBFNI.IsNull("dblSecTToUELEarnings"))
                {
                    rcmd.Parameters.Add("@dblSecTToUELEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSecTToUELEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeBFNI.dblSecTToUELEarnings;
                }
            }
            catch (SqlException e)
            {
                // The exception propagates to the caller; parameters added before the failing
                // column stay on rcmd, so the command is left partly filled.
                SetParameter = false;
                throw e;
            }
            catch (Exception e)
            {
                // Non-SQL errors, such as an unknown column name passed to IsNull or a null row,
                // take the same route: the flag is cleared and the exception is rethrown.
                SetParameter = false;
                throw e;
            }
            // Reached only when every column was added, so the value returned here is true.
            return SetParameter;
        }

    }
}
