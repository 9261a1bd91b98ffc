/*
 * Validates an LUVPDBName row. The try block holds no statements, so the method returns true for
 * every row and leaves rlsBLLMessage as it was.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;

namespace OBROTOR
{
  public class clsLUVPDBNameValidate
  {
    public bool ValidateLUVPDBName(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref List<OBROTOR.clsBLLMessage> rlsBLLMessage)
    {
        bool fblnValidate = true;
      try
      {

      
    
     
}
      catch (SqlException errSQL)
      {
        fblnValidate = false;
        throw (errSQL);
      }
      catch (Exception errGEN)
      {
        fblnValidate = false;
        throw (errGEN);
      }
      return fblnValidate;
}
  }
}
