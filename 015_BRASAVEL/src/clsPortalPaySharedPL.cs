/*
 * Reads the PortalPaySharedPL rows linked to one pay record through
 * DORVAVO.clsDALPortalPaySharedPL, fills the caller's typed table in place and returns the data
 * layer's success flag, rethrowing any exception.
 */
using System;
using System.Windows.Forms;

namespace BRASAVEL
{
    public class clsPortalPaySharedPL
    {
        public bool GetPortalPaySharedPLByPay(int vintFK,
            ref DORVAVO.Datasets.Extended.dstxPortalPaySharedPL.vwPortalPaySharedPLDataTable rdtPortalPaySharedPL)
        {
            bool blnFunctionOk = true;
            DORVAVO.clsDALPortalPaySharedPL clsDALPortalPaySharedPL = new DORVAVO.clsDALPortalPaySharedPL();

            try
            {
                // vintFK is the pay record's key, not this record's own PK.
                blnFunctionOk = clsDALPortalPaySharedPL.SelectRowByPay(vintFK, ref rdtPortalPaySharedPL);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }
    }
}
