/*
 * Checks a beneficiary row before it is stored. Each rule it breaks appends a Critical message to
 * the caller's list and makes the result false, while exceptions are rethrown rather than turned
 * into messages.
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
  public class clsBeneficiaryValidate
  {
    public bool ValidateBeneficiary(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool functionReturnValue = true;
      QUAVOLIX.clsDALBeneficiaryType objDALBeneficiaryType = new QUAVOLIX.clsDALBeneficiaryType();
      dstBeneficiaryType.tblBeneficiaryTypeDataTable dtBeneficiaryType = new dstBeneficiaryType.tblBeneficiaryTypeDataTable();
      try
      {
        // Trim makes a name of only spaces count as empty. The check does not return early, so the
        // type check below still runs and both messages can be added in one call.
        if (vdrBeneficiary.strBeneficiary.Trim().Length == 0)
        {
          rlsBLLMessage.Add(new clsBLLMessage("Error: Provider must be supplied", clsEnum.enmMessageType.Critical));
          functionReturnValue = false;
        }

        // Keys below 1 fail, so 0 or any negative value is rejected.
        if (vdrBeneficiary.lngFKBeneficiaryType < 1)
        {
          rlsBLLMessage.Add(new clsBLLMessage("Error: Provider Type must be supplied", clsEnum.enmMessageType.Critical));
          functionReturnValue = false;
        }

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
