/*
 * Checks a pay NI row before it is written, rethrowing SQL and other exceptions instead of turning
 * them into a false result.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPayNITableAdapters;
using QUAVOLIX.Datasets.Standard;
using QTACCommonLibrary;
using QUAVOLIX;
using QPAYE1617;

namespace OBROTOR
{
    public class clsPayNIValidate
    {
        public bool ValidatePayNI(dstPayNI.tblPayNIRow vdrPayNI, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            // The try body holds no checks, so the method returns true and rlsBLLMessage is
            // untouched.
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
