/*
 * Validates a credential row for callers that expect a bool plus a message list; the try block
 * holds no checks, so neither the row nor the list is touched.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
/// <summary>
/// Summary description for clsCompanyBeneficaryCredentialValidate
/// </summary>
public class clsCompanyBeneficaryCredentialValidate
{
    public bool ValidateCompanyBeneficaryCredential(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential,
      ref List<clsBLLMessage> rlsBLLMessage)
    {
        bool blnRetValue = true;

        try
        {
          
        }
        catch (System.Data.SqlClient.SqlException e)
        {
            blnRetValue = false;
            throw (e);
        }
        catch (Exception e)
        {
            blnRetValue = false;
            throw (e);
        }
        // Always true on a normal return, because both catch blocks rethrow.
        return blnRetValue;
    }
}
}
