/*
 * Checks a company link row for the caller, returning a bool and passing any messages back through
 * the caller's list; as written, it returns true and adds no messages.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;


namespace BRASAVEL
{
  public class clsCompanyLinkValidate
	{

  public bool ValidateCompanyLink(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink, ref List <clsBLLMessage> rlsBLLMessage)
    {

      // Only the catch blocks set this to false, and both rethrow, so any value that is returned
      // is true.
      bool blnReturn = true;

      try
      {
      }
      catch (System.Data.SqlClient.SqlException SQLex)
      {
        blnReturn = false;
        throw SQLex;//Pass exception to caller
      }
      catch (System.Exception ex)
      {
        blnReturn = false;
        throw ex;//Pass exception to caller
      }

      return blnReturn;

  }//ValidateCompanyLink
	}
}
