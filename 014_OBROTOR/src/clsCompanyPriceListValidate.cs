using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Validation rules for tblCompanyPriceList rows. The outcome depends only on the message list,
    /// not on the row's fields.
    /// </summary>
    public class clsCompanyPriceListValidate
    {
        /// <summary>
        /// Validates all fields on a row of tblCompanyPriceList before allowing an Insert or Update.
        /// </summary>
        /// <param name="vdrCompanyPriceList">Row of data in tblCompanyPriceList</param>
        /// <param name="rlsBLLMessage">BLL Messages</param>
        /// <returns>True or False</returns>
        public bool ValidateCompanyPriceList(dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnValidate = true;

            try
            {
                // Any message already in the list, such as one added by an earlier check, fails
                // the row. An empty list passes it. A null list throws, and that exception is
                // rethrown to the caller.
                if (rlsBLLMessage.Count > 0)
                {
                    blnValidate = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnValidate = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnValidate = false;
                throw ex;
            }

            return blnValidate;
        }
    }
}
