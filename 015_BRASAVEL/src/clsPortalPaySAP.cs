/*
 * Reads rows of the vwPortalPaySAP view through clsDALPortalPaySAP, either by key, by pay key or
 * with no filter. Each method builds its own data-layer object, passes the caller's typed table by
 * ref to be filled in place, returns the data layer's Boolean and lets exceptions propagate. The
 * class has no fields, so calls share no state.
 */
using System;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using BRASAVEL.Functions;

namespace BRASAVEL
{
    public class clsPortalPaySAP
    {

        public clsPortalPaySAP()
        {
        }

        /// <summary>
        /// The caller reads the results from the same table instance it passed in, filled by
        /// SelectRow for primary key vintPK.
        /// </summary>
        public Boolean GetPortalPaySAPRow(
            Int32 vintPK,
            ref dstxPortalPaySAP.vwPortalPaySAPDataTable rdtPortalPaySAP
        )
        {
            Boolean blnRtn = true;

            clsDALPortalPaySAP clsDALPortalPaySAP = 
                new clsDALPortalPaySAP();

            try
            {
                blnRtn = 
                    clsDALPortalPaySAP.SelectRow(
                        vintPK, 
                        ref rdtPortalPaySAP
                    );
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        /// <summary>
        /// Same pattern as GetPortalPaySAPRow but keyed by vintFK and routed to SelectRowByPay; the
        /// column it matches on is set in the data layer.
        /// </summary>
        public Boolean GetPortalPaySAPRowByPay(
            Int32 vintFK,
            ref dstxPortalPaySAP.vwPortalPaySAPDataTable rdtPortalPaySAP
        )
        {
            Boolean blnRtn = true;

            clsDALPortalPaySAP clsDALPortalPaySAP =
                new clsDALPortalPaySAP();

            try
            {
                blnRtn =
                    clsDALPortalPaySAP.SelectRowByPay(
                        vintFK,
                        ref rdtPortalPaySAP
                    );
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        /// <summary>
        /// No key or filter is passed, so which rows arrive is decided by SelectRows alone.
        /// </summary>
        public Boolean GetPortalPaySAPRows(
            ref dstxPortalPaySAP.vwPortalPaySAPDataTable rdtPortalPaySAP
        )
        {
            Boolean blnRtn = true;

            clsDALPortalPaySAP clsDALPortalPaySAP =
                new clsDALPortalPaySAP();

            try
            {
                blnRtn =
                    clsDALPortalPaySAP.SelectRows(
                        ref rdtPortalPaySAP
                    );
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

    }
}
