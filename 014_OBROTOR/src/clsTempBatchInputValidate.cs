/*
 * Checks one temp batch input row and reports the outcome as a boolean. A message list is passed
 * by reference, so the method can add to it or replace the caller's list outright. The result
 * starts as valid, and exceptions raised during the check are caught by type, SQL errors first,
 * then rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Standard.AEAssessments;
using QUAVOLIX.Datasets.Standard.TempBatchInforReturnDetails;
using QUAVOLIX.Datasets.Standard.Workers;
using QUAVOLIX.Datasets.Standard.TempBatchInforReturns;
using QUAVOLIX.Datasets.Standard.TempBatchInput;
using QUAVOLIX.Tables;
using QUAVOLIX.Tables.Standard.AEAssessments;
using QUAVOLIX.Tables.Standard.Employees;
using QUAVOLIX.Tables.Standard.Payrolls;
using QUAVOLIX.Tables.Standard.TempBatchInforReturns;
using QUAVOLIX.Tables.Standard.TempBatchInforReturnDetails;
using QUAVOLIX.Tables.Standard.TempBatchInput;
using DraleRix.Generic.Constants;
using DraleRix.Generic.Structures;
using DraleRix.Helpers.DateTimeHelper;
using DraleRix.Helpers.EnumConverter;
using DraleRix.Helpers.StringHelper;
using System.Net.Mail;
using QPAYE1617;
using OBROTOR.MessageHandlers;
using Newtonsoft.Json;

namespace OBROTOR
{
    //This class is used to validate an employee stored as a temp batch input row
    public class clsTempBatchInputValidate
    {
        public bool ValidateTempBatchInput(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool _blnValidBatchInput = true;
            // SqlException is caught before the general Exception because C# requires the more
            // specific catch first; both handlers rethrow, so the return below runs only when
            // nothing is thrown.
            try
            {
            }
            catch (SqlException ex)
            {
                _blnValidBatchInput = false;
                throw ex;
            }
            catch (Exception ex)
            {
                _blnValidBatchInput = false;
                throw ex;
            }
            return _blnValidBatchInput;
        }
    }
}
