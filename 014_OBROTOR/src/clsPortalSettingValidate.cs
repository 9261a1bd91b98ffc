/*
 * Decides whether a PortalSetting row passes validation, with rlsBLLMessage available for
 * messages. The try block holds no checks, so any row, null included, returns true and leaves the
 * list unchanged.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using DraleRix;
using QUAVOLIX.Datasets.Standard;


namespace OBROTOR
{
    #region dstPortalSetting

    /// <summary>
    /// Class for encapsulating PortalSetting_
    /// </summary>
    public class clsPortalSettingValidate
    {



        #region Functions

        /// <summary>
        /// Method for encapsulated validation code
        /// </summary>
        public bool ValidatePortalSetting(dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref List<clsBLLMessage> rlsBLLMessage)
        {

            // Starts true, so the row counts as valid unless a check sets it false.
            bool blnReturn = true;

            try
            {

            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            //Return result of all our test
            return blnReturn;
        }

        #endregion Functions

    }
    #endregion dstPortalSetting

}
