/*
 * Validates an employee benefit in kind, given either as a dataset row or as a DORVAVO list-table
 * object, against a message list the caller shares across validators. Both overloads decide only
 * from that list: any entry already in it makes the result false.
 */
using System;
using System.Collections.Generic;

using DORVAVO.Lists.Table;
using DORVAVO;

using static DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind;


using System.Data.SqlClient;


using GalneRen.Generic.Constants;
using GalneRen.Generic;

namespace BRASAVEL
{
    public class clsEmployeeBenefitInKindValidate
    {
        public bool ValidateEmployeeBenefitInKind(tblEmployeeBenefitInKindRow vdrEmployeeBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;

            try
            {
                // Counts every message, of any type, added before this call; a caller passing a
                // list holding one warning gets false, while an empty list gives true.
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        public bool ValidateEmployeeBenefitInKind(DORVAVO.Lists.Table.EmployeeBenefitInKind vobjEmployeeBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;

            try
            {
                // Same rule as the row overload: the object's own fields play no part in the
                // result.
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
    }
}
