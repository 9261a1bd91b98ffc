/*
 * Returns true for every row passed in and leaves rlsBLLMessage unchanged, so a write gated on
 * this check always proceeds.
 */
using QUAVOLIX;
using System.Collections.Generic;

namespace OBROTOR
{
    public class clsPreviousEmploymentValidate
    {
        public bool ValidatePreviousEmployment(Datasets.Standard.dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool functionReturnValue = true;

            return functionReturnValue;
        }
    }
}
