/*
 * Checks an employee absence row and fails it when rlsBLLMessage already holds any entry, so
 * messages recorded earlier by the caller block the save. The row's fields are not examined.
 */
using System;
using System.Collections.Generic;

namespace OBROTOR
{
    public class clsEmployeeAbsenceValidate
    {
        public bool ValidateEmployeeAbsence(
                  QUAVOLIX.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence,
                  ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            try
            {
                // Example: a list holding one earlier message gives false; an empty list gives
                // true. A null list raises an exception here, which the general catch rethrows.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnRtn = false;

                throw sqlExp;
            }
            catch (Exception Exp)
            {
                blnRtn = false;

                throw Exp;
            }
            return blnRtn;
        }//End of ValidateEmployeeAbsence
    }//End of class clsEmployeeAbsenceValidate
}//End of Namespace
