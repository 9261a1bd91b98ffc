using DORVAVO.Datasets.Standard;
using GalneRen;
using System.Data;
using System.Data.SqlClient;
using static DORVAVO.clsEnum;

namespace DORVAVO
{
    /// <summary>
    /// Provides the Parameter assignment for the structured query language 
    /// command object for the datarow typeset for the PortalAccount data 
    /// access layer methods.
    /// </summary>
    internal class clsDALPortalAccountParameter
    {
        #region Public methods

        /// <summary>
        /// Ensures the appropriate values are set for the parameter objects
        /// for the command object
        /// </summary>
        /// <param name="rcmd">Reference to the populated SqlCommand object.</param>
        /// <param name="vdrPortalAccount">The PortalAccount datarow 
        /// to extract the parameter values from.</param>
        /// <param name="venmSQLOperation">The table side sql operation.</param>
        /// <returns>Returns a boolean value indicating success.</returns>
        public bool SetParameter(
            ref SqlCommand rcmd,
            dstPortalAccount.tblPortalAccountRow vdrPortalAccount,
            enmSQLOperation venmSQLOperation)
        {
            // Call once per command, because each call adds a new set of parameters to rcmd. The
            // method either returns true or throws.
            bool lflgSuccess = true;

            try
            {
                // For any operation other than Update, @lngPK is left off, so the procedure used
                // for those must not require it.
                if (venmSQLOperation == enmSQLOperation.Update)
                {
                    //  The record identifier is only passed for an update
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPortalAccount.lngPKPortalAccount;
                }

                // IsNull is checked first because the typed row property throws on a DBNull
                // column. Null is sent as 0, so the procedure always receives an integer, never
                // NULL.
                if (!vdrPortalAccount.IsNull("lngFKAEContact"))
                {
                    rcmd.Parameters.Add("@lngFKAEContact", SqlDbType.Int).Value = vdrPortalAccount.lngFKAEContact;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAEContact", SqlDbType.Int).Value = 0;
                }

                if (!vdrPortalAccount.IsNull("lngFKCredential"))
                {
                    rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = vdrPortalAccount.lngFKCredential;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = 0;
                }

                // A null type or status also arrives as 0, so the procedure cannot tell an unset
                // enum from one whose value is 0.
                if (!vdrPortalAccount.IsNull("lngenmPortalAccountType"))
                {
                    rcmd.Parameters.Add("@lngenmPortalAccountType", SqlDbType.Int).Value = vdrPortalAccount.lngenmPortalAccountType;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalAccountType", SqlDbType.Int).Value = 0;
                }

                if (!vdrPortalAccount.IsNull("lngenmPortalAccountStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalAccountStatus", SqlDbType.Int).Value = vdrPortalAccount.lngenmPortalAccountStatus;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalAccountStatus", SqlDbType.Int).Value = 0;
                }

            }
            catch (SqlException exc)
            {
                lflgSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                lflgSuccess = false;
                throw exc;
            }

            return lflgSuccess;
        }
        #endregion

    }
}
