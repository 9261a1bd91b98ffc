/*
 * Passes one query to the DAL: it fills an extended view-backed table of portal pay shared PL rows
 * for one pay foreign key and returns the DAL's bool.
 */
using System;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsPortalPaySharedPL
    {

        public bool GetPortalPaySharedPLByPay(int vintFK, ref QUAVOLIX.Datasets.Extended.dstxPortalPaySharedPL.vwPortalPaySharedPLDataTable rdtPortalPaySharedPL)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPortalPaySharedPL objDALPortalPaySharedPL = new QUAVOLIX.clsDALPortalPaySharedPL();

            try
            {
                // A fresh QUAVOLIX DAL object is used per call, and any exception is rethrown
                // rather than turned into a false result.
                blnRetVal = objDALPortalPaySharedPL.SelectRowByPay(vintFK, ref rdtPortalPaySharedPL);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//GetPortalPaySharedPLByPay

    }//class clsPortalPaySharedPL
}//namespace 
