/*
 * Read-only business wrapper over QUAVOLIX.clsDALPortalPaySMP that fills a typed
 * vwPortalPaySMPDataTable from the extended dataset. Each method creates its own DAL object,
 * forwards a key or the table, returns the DAL's bool and rethrows any exception. There are no
 * write or delete methods here.
 */
namespace OBROTOR
{
    public class clsPortalPaySMP
    {
        /// <summary>
        /// Fills rdtPortalPaySMP with the row for primary key vintPK; what an unmatched key yields
        /// is decided by SelectRow.
        /// </summary>
        public bool GetPortalPaySMPRow(int vintPK, ref QUAVOLIX.Datasets.Extended.dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALPortalPaySMP clsDALPortalPaySMP = new QUAVOLIX.clsDALPortalPaySMP();
            try
            {
                blnSuccessfull = clsDALPortalPaySMP.SelectRow(vintPK, ref rdtPortalPaySMP);
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                // Rethrown, so database failures surface as exceptions, and false comes back only
                // when the DAL itself returns it.
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Looks up by the pay foreign key rather than by this view's own key; vintFK is forwarded
        /// to SelectRowByPay unchanged.
        /// </summary>
        public bool GetPortalPaySMPRowByPay(int vintFK, ref QUAVOLIX.Datasets.Extended.dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALPortalPaySMP clsDALPortalPaySMP = new QUAVOLIX.clsDALPortalPaySMP();
            try
            {
                blnSuccessfull = clsDALPortalPaySMP.SelectRowByPay(vintFK, ref rdtPortalPaySMP);
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Fills rdtPortalPaySMP with the rows from SelectRows, with no filter applied at this
        /// layer.
        /// </summary>
        public bool GetPortalPaySMPRows(ref QUAVOLIX.Datasets.Extended.dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALPortalPaySMP clsDALPortalPaySMP = new QUAVOLIX.clsDALPortalPaySMP();
            try
            {
                blnSuccessfull = clsDALPortalPaySMP.SelectRows(ref rdtPortalPaySMP);
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
    }
}
