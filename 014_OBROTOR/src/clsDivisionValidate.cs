/*
 * Validates a division row for callers that take a bool plus a message list; with an empty try
 * block no check runs, so it returns true and adds no messages.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
/// <summary>
/// Summary description for clsDivisionValidate
/// </summary>
public class clsDivisionValidate
{
    public bool ValidateDivision(dstDivision.tblDivisionRow vdrDivision,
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
        return blnRetValue;
    }
}
}
