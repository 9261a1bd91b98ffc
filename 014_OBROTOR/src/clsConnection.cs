/*
 * Delegates connection-string lookup to the QUAVOLIX connection class: the string comes back
 * through the ref argument, that class's result flag is returned as is, and any exception is
 * rethrown to the caller.
 */
using System;
using QUAVOLIX;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsConnection
    {
        public bool GetConnectionString(ref string rstrConnection)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsConnection objclsConnection = new QUAVOLIX.clsConnection();
            try
            {
                blnSuccess = objclsConnection.GetConnectionString(ref rstrConnection);

            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
