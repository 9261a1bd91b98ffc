/*
 * Validation entry point for an account-bureau row, with the same signature as the other
 * validators: a bool result plus a message list shared with the caller by reference. Its try block
 * holds no checks, so it adds no messages and returns true.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using DraleRix;
using QUAVOLIX;
using QUAVOLIX.clsEnum;

namespace OBROTOR
{
  public class clsAccountBureauValidate
  {
    public bool ValidateAccountBureau(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool functionReturnValue = true;
      try
      {
      }
      catch (SqlException SQLExc)
      {
        functionReturnValue = false;
        throw SQLExc;
      }
      catch (System.Exception Exc)
      {
        functionReturnValue = false;
        throw Exc;
      }
      return functionReturnValue;
    }
  }
}
