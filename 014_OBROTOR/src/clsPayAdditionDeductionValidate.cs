/*
 * Checks a pay addition or deduction row before a write, adding any messages to the caller's list
 * and returning whether the row is acceptable.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPayAdditionDeductionTableAdapters;
using QUAVOLIX.Datasets.Standard;
using QTACCommonLibrary;
using QUAVOLIX;
using QPAYE1617;

namespace OBROTOR
{
    public class clsPayAdditionDeductionValidate
    {
        public bool ValidatePayAdditionDeduction(dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            // With nothing inside the try, blnRtn stays true and no message is added.
            try
            {

            }
		    catch (System.Data.SqlClient.SqlException SQLex)
		    {
			    blnRtn = false;
			    throw SQLex; 
		    }
		    catch (System.Exception ex)
		    {
			    blnRtn = false;
			    throw ex; 
		    }
	
		    return blnRtn;
        }
    }
}
