/*
 * Validates a P46ExPatDeclaration row. With nothing inside the try block, the method returns true
 * for every row and does not change rlsBLLMessage.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;

namespace OBROTOR
{
  public class clsP46ExPatDeclarationValidate
  {
    public bool ValidateP46ExPatDeclaration(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, ref List<OBROTOR.clsBLLMessage> rlsBLLMessage)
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
