/*
 * Checks a pay SAP row before a write, taking the caller's message list by reference and returning
 * whether the row passes.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPaySAPTableAdapters;
using QUAVOLIX.Datasets.Standard;
using QTACCommonLibrary;
using QUAVOLIX;
using QPAYE1617;

namespace OBROTOR
{
    public class clsPaySAPValidate
    {
        public bool ValidatePaySAP(dstPaySAP.tblPaySAPRow vdrPaySAP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            // No checks run in the try body, so blnRtn stays true and no message is added.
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
