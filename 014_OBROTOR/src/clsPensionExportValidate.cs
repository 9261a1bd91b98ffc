using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPensionExportTableAdapters;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;
using System.Windows.Forms;
using System.Data.SqlClient;

namespace OBROTOR
{
    //The class to verify valid business critieria within the business logic layer
    public class clsPensionExportValidate
    {   
        /// <summary>
        /// Always returns true because the try block is empty, so insert and update in
        /// clsPensionExport are never blocked by this check.
        /// </summary>
        public bool ValidatePensionExport(dstPensionExport.tblPensionExportRow vdrPensionExport,
                                           ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            try
            {
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            // The list of messages passed in is left as it is, whatever its contents.
            return blnRtn;
        }
    }
}
