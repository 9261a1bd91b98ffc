using System;
using System.Collections.Generic;

using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using QUAVOLIX;
using QUAVOLIX.Datasets;
using QUAVOLIX.Datasets.Standard.dstReportMessageTableAdapters;
using QUAVOLIX.Datasets.Extended.dstxReportMessageKeyFieldsTableAdapters;

namespace OBROTOR
{
    /// <summary>
    /// Just validates
    /// </summary>
    public class clsReportMessageValidate
    {
        /// <summary>
        /// Validates a row, but does not insert
        /// </summary>
        /// <param name="vdrReportMessage">tblReportMessage row to be tested</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <returns>True if successfull, false if there are some BLL messages</returns>
        public bool ValidateReportMessage(dstReportMessage.tblReportMessageRow vdrReportMessage,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                //tblReportMessage Validation
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }
    } //end of clsReportMessageValidate class

} //end of namespace OBROTOR
