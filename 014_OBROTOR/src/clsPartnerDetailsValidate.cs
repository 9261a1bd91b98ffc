/*
 * Checks a partner-details row before it is written, returning whether it is acceptable and
 * rethrowing any exception rather than reporting it as false.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPartnerDetailsTableAdapters;
using QUAVOLIX.Datasets.Standard;
using QTACCommonLibrary;
using QUAVOLIX;
using QPAYE1617;

namespace OBROTOR
{
    public class clsPartnerDetailsValidate
    {
        public bool ValidatePartnerDetails(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            // The try body makes no checks, so true is returned and rlsBLLMessage is left as
            // passed.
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
