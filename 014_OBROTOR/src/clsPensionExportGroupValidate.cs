/*
 * Validation for pension export group rows, taking the row and the caller's message list. No rules
 * run inside the try block, so ValidatePensionExportGroup returns true for every row and leaves
 * the list untouched.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsPensionExportGroupValidate
    {
        public bool ValidatePensionExportGroup(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

    }
}
