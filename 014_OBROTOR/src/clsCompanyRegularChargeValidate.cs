/*
 * Decides whether a company regular charge row may be saved by looking only at the shared message
 * list that earlier checks fill.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
/// <summary>
/// Summary description for clsCompanyRegularChargeValidate
/// </summary>
public class clsCompanyRegularChargeValidate
{
    public bool ValidateCompanyRegularCharge(dstCompanyRegularCharge.tblCompanyRegularChargeRow vdrCompanyRegularCharge,
                                               ref List<clsBLLMessage> rlsBLLMessage)
    {
        bool blnRetValue = true;

        try
        {
            // The row itself is not inspected. A list arriving with 1 entry yields false and an
            // empty list yields true. A null list throws NullReferenceException, which the general
            // catch rethrows.
            if (rlsBLLMessage.Count > 0)
            {
                blnRetValue = false;
            }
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
        return blnRetValue;
    }
}
}
