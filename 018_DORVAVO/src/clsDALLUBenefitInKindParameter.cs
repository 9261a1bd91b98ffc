/*
 * Copies one benefit-in-kind lookup row into the named parameters of a caller's stored-procedure
 * command, so that a data-access class can run an insert or update without handling columns
 * itself. The caller creates the command and sets the procedure name. SetParameter only adds
 * parameters: the key first when updating, then one per column, with a fixed default in place of
 * each null column.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    class clsDALLUBenefitInKindParameter
    {

        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstLUBenefitInKind.tblLUBenefitInKindRow vdrLUBenefitInKind, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrLUBenefitInKind.lngPKLUBenefitInKind;
                }
                // Note: Parameter Name = Column Name
                if (vdrLUBenefitInKind.IsNull("lngenmBenefitInKindType"))
                {
                    // A null enum type is sent as 0 rather than DBNull, so the procedure always
                    // receives an integer here.
                    rcmd.Parameters.Add("@lngenmBenefitInKindType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmBenefitInKindType", SqlDbType.Int).Value = vdrLUBenefitInKind.lngenmBenefitInKindType;
                }
                if (vdrLUBenefitInKind.IsNull("strBenefitInKindTypeDescription"))
                {
                    // Null descriptions become empty strings, so all three NVarChar parameters are
                    // sent as non-null text.
                    rcmd.Parameters.Add("@strBenefitInKindTypeDescription", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBenefitInKindTypeDescription", SqlDbType.NVarChar).Value = vdrLUBenefitInKind.strBenefitInKindTypeDescription;
                }
                if (vdrLUBenefitInKind.IsNull("strValue1Description"))
                {
                    rcmd.Parameters.Add("@strValue1Description", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strValue1Description", SqlDbType.NVarChar).Value = vdrLUBenefitInKind.strValue1Description;
                }
                if (vdrLUBenefitInKind.IsNull("strValue2Description"))
                {
                    rcmd.Parameters.Add("@strValue2Description", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strValue2Description", SqlDbType.NVarChar).Value = vdrLUBenefitInKind.strValue2Description;
                }

            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                // Any failure while adding parameters is rethrown to the caller, so a value is
                // returned only after every parameter has been added.
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
    }
}
