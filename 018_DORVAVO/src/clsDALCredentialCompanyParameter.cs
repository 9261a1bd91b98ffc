using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    //**********************************
    // Command Parameters
    //**********************************
    // This class contains parameters which are passed to the Stored Procedure
    // as part of the SqlCommand parameters.
    //**********************************
    // Sub-Classes
    //
    // clsDALCredentialCompanyParameter class
    //
    // Description:
    //      SqlCommand Parameter
    //
    // Inherited Classes:
    //      None.
    //
    internal class clsDALCredentialCompanyParameter
    {
        //**********************************
        // Functions
        //
        // SetParameter()
        //
        // Parameters: 
        //      Row - Credential Company
        //      SQL Operation
        //      
        // Description:
        //      This procedure will create an SqlParameter for each parameter and set the
        //      passed value and then add it to the paramter to the passed SqlCommand for execution.
        //
        // Return Value: Sucess (boolean)
        //
        //**********************************
        public bool SetParameter
                (
                //Parameters
                ref SqlCommand rcmd,
                dstCredentialCompany.tblCredentialCompanyRow vdrCredentialCompany,
                clsEnum.enmSQLOperation venmSQLOperation
                )
        {
            // Only true is ever returned; failures surface as exceptions.
            bool blnSuccess = true;

            // The key goes in only for updates, so the insert and update procedures differ by that
            // one leading parameter and the rest of the order must match both.
            try
            {
                // If this a update row, include the Primary Key.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Add PK
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrCredentialCompany.lngPKCredentialCompany;
                }

                // Now add data into the Parameter Collection.

                // Account
                if (vdrCredentialCompany.IsNull("lngFKAccount"))
                {
                    // A null account link is sent as 0, so the procedure sees 0 rather than NULL
                    // for "no account".
                    rcmd.Parameters.Add("@lngFKAccount", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAccount", System.Data.SqlDbType.Int).Value = vdrCredentialCompany.lngFKAccount;
                }

                // Company
                if (vdrCredentialCompany.IsNull("lngFKCompany"))
                {
                    // The company link follows the same rule, and both parameters are always sent
                    // whatever the operation.
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrCredentialCompany.lngFKCompany;
                }
            }//try
            catch (SqlException sqlE)
            {
                // Throw this error back.
                blnSuccess = false;
                // Rethrowing the exception object this way restarts its stack trace here.
                throw sqlE;
            }
            catch (Exception e)
            {
                // Throw this error back.
                blnSuccess = false;
                // Other errors are rethrown unchanged in type, so the caller never sees a false
                // return.
                throw e;
            }//catch

            // Return boo.
            return blnSuccess;

        } // procedure SetParameter
        //**********************************
    }// class clsDALCredentialCompanyParameter
}
