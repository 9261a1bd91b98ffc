/*
 * Checks a pay SPP row before a write. clsPaySPP's InsertRow and UpdateRow call it and write only
 * when it returns true.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPaySPPTableAdapters;
using QUAVOLIX.Datasets.Standard;
using QTACCommonLibrary;
using QUAVOLIX;
using QPAYE1617;

namespace OBROTOR
{
    public class clsPaySPPValidate
    {
        public bool ValidatePaySPP(dstPaySPP.tblPaySPPRow vdrPaySPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            // The try body holds no checks, so true is returned and no message is added.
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
