/*
 * Copies one typed company letters row into the parameters of a stored-procedure command before an
 * insert or update runs. The caller builds the SqlCommand and names the procedure, then passes it
 * here along with the row and the operation. For each nullable column, a null becomes a fixed
 * default: 0 for keys, false for flags and an empty string for text. So the procedure never
 * receives DBNull from this class. Any error is rethrown to the caller. When the method returns
 * normally, the result is always true.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Holds no state, so a new instance can be created for each call without any setup.
    /// </summary>
    class clsDALCompanyAELettersParameter
    {
        #region Attributes

        #endregion

        #region Methods

        /// <summary>
        /// Adds parameters to rcmd in a fixed order: the key first on Update, then the foreign
        /// keys, then the flags and text fields. Parameter names must match the procedure's own,
        /// since SqlClient binds stored-procedure parameters by name. Calling this twice on one
        /// command adds duplicate names.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Only the catch blocks set this to false, and they rethrow straight after, so callers
            // never see false.
            bool blnRtn = true;

            try
            {
                // Only Update sends the key. Insert, and any other operation value, sends no
                // @lngPK, so the procedure for those must not require it.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyAELetters.lngPKCompanyAELetters;
                // IsNull is checked first because reading a null column through the typed row
                // property throws. The column name strings must match the dataset's column names
                // exactly. A null foreign key is sent as 0, so the procedure cannot tell a missing
                // link from key 0.
                if (vdrCompanyAELetters.IsNull("lngFKPensionFund") == true)
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vdrCompanyAELetters.lngFKPensionFund;
                if (vdrCompanyAELetters.IsNull("lngFKCompany") == true)
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyAELetters.lngFKCompany;
                if (vdrCompanyAELetters.IsNull("lngFKGeneralAEQueries") == true)
                    rcmd.Parameters.Add("@lngFKGeneralAEQueries", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKGeneralAEQueries", SqlDbType.Int).Value = vdrCompanyAELetters.lngFKGeneralAEQueries;
                if (vdrCompanyAELetters.IsNull("lngFKSignatoryAELetters") == true)
                    rcmd.Parameters.Add("@lngFKSignatoryAELetters", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKSignatoryAELetters", SqlDbType.Int).Value = vdrCompanyAELetters.lngFKSignatoryAELetters;
                if (vdrCompanyAELetters.IsNull("lngFKEmpOptOut") == true)
                    rcmd.Parameters.Add("@lngFKEmpOptOut", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKEmpOptOut", SqlDbType.Int).Value = vdrCompanyAELetters.lngFKEmpOptOut;
                if (vdrCompanyAELetters.IsNull("lngFKEmpOptIn") == true)
                    rcmd.Parameters.Add("@lngFKEmpOptIn", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKEmpOptIn", SqlDbType.Int).Value = vdrCompanyAELetters.lngFKEmpOptIn;
                // For bit columns a null becomes false, so a flag never set on the row is stored
                // as off.
                if (vdrCompanyAELetters.IsNull("blnApplyDCPhasing") == true)
                    rcmd.Parameters.Add("@blnApplyDCPhasing", SqlDbType.Bit).Value = false;
                else
                    rcmd.Parameters.Add("@blnApplyDCPhasing", SqlDbType.Bit).Value = vdrCompanyAELetters.blnApplyDCPhasing;
                // A null text column is sent as an empty string. No size is given, so SqlClient
                // infers the parameter length from the value.
                if (vdrCompanyAELetters.IsNull("strHowToOptOut") == true)
                    rcmd.Parameters.Add("@strHowToOptOut", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strHowToOptOut", SqlDbType.NVarChar).Value = vdrCompanyAELetters.strHowToOptOut;
                if (vdrCompanyAELetters.IsNull("strHowToOptInNewEmp") == true)
                    rcmd.Parameters.Add("@strHowToOptInNewEmp", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strHowToOptInNewEmp", SqlDbType.NVarChar).Value = vdrCompanyAELetters.strHowToOptInNewEmp;
                if (vdrCompanyAELetters.IsNull("blnEmpRejoinOnceIn12months") == true)
                    rcmd.Parameters.Add("@blnEmpRejoinOnceIn12months", SqlDbType.Bit).Value = false;
                else
                    rcmd.Parameters.Add("@blnEmpRejoinOnceIn12months", SqlDbType.Bit).Value = vdrCompanyAELetters.blnEmpRejoinOnceIn12months;
                if (vdrCompanyAELetters.IsNull("blnEmailLettersToEmployees") == true)
                    rcmd.Parameters.Add("@blnEmailLettersToEmployees", SqlDbType.Bit).Value = false;
                else
                    rcmd.Parameters.Add("@blnEmailLettersToEmployees", SqlDbType.Bit).Value = vdrCompanyAELetters.blnEmailLettersToEmployees;
            }
            catch (SqlException sqlExcep)
            {
                blnRtn = false;
                // The exception goes back to the caller. Any parameters added before the failure
                // stay on rcmd.
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                blnRtn = false;
                throw excep;
            }

            return blnRtn;
        }

        #endregion
    }
}
