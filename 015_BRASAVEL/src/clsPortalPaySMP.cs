using System;
using DORVAVO;

namespace BRASAVEL
{
    /// <summary>
    /// Business-layer wrapper over clsDALPortalPaySMP for reading portal SMP rows into the
    /// vwPortalPaySMP view table.
    /// </summary>
    public class clsPortalPaySMP
    {
        /// <summary>
        /// Get Portal Pay SMP Row function
        /// </summary>
        /// <param name="vintPK">The PK of the table</param>
        /// <param name="rdtPortalPaySMP">The table</param>
        /// <returns>true is OK false if not</returns>
        public bool GetPortalPaySMPRow(int vintPK,
            ref DORVAVO.Datasets.Extended.dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            // Starts true and then takes the DAL result, so the caller sees whatever SelectRow
            // reports. Any exception reaches the caller instead of a false return.
            bool bolRecordset = true;

            clsDALPortalPaySMP clsDALPortalPaySMP = new clsDALPortalPaySMP();

            try
            {
                // The table is passed by ref so the DAL fills the caller's own instance.
                bolRecordset = clsDALPortalPaySMP.SelectRow(vintPK,
                    ref rdtPortalPaySMP);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolRecordset = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                bolRecordset = false;
                throw exc;
            }
            return bolRecordset;
        }

        /// <summary>
        /// Gets the portal pay SMP rows by pay.
        /// </summary>
        /// <param name="vintFK">The vint fk.</param>
        /// <param name="rdtPortalPaySMP">The RDT portal pay SMP.</param>
        /// <returns></returns>
        public bool GetPortalPaySMPRowByPay(int vintFK,
            ref DORVAVO.Datasets.Extended.dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            bool bolRecordset = true;

            clsDALPortalPaySMP clsDALPortalPaySMP = new clsDALPortalPaySMP();

            try
            {
                // vintFK is the pay record key, so this can return several SMP rows for one pay.
                bolRecordset = clsDALPortalPaySMP.SelectRowByPay(vintFK,
                    ref rdtPortalPaySMP);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolRecordset = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                bolRecordset = false;
                throw exc;
            }
            return bolRecordset;
        }

        /// <summary>
        /// Get Portal Pay SMP Rows function
        /// </summary>
        /// <param name="rdtPortalPaySMP">The RDT portal pay SMP.</param>
        /// <returns>true is OK false if not</returns>
        public bool GetPortalPaySMPRows(ref DORVAVO.Datasets.Extended.dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            bool bolRecordset = true;

            clsDALPortalPaySMP clsDALPortalPaySMP = new clsDALPortalPaySMP();

            try
            {
                // No filter is passed here, so this reads every row the view returns.
                bolRecordset = clsDALPortalPaySMP.SelectRows(
                    ref rdtPortalPaySMP);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolRecordset = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                bolRecordset = false;
                throw exc;
            }
            return bolRecordset;
        }
    }
}
