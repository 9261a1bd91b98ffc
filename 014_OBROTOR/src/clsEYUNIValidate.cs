/*
 * Reports whether an EYUNI row passes validation, judged only by the caller's message list. The
 * result is false when rlsBLLMessage already holds at least one entry and true when it is empty.
 * The row argument is not read.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;

namespace OBROTOR
{
  public class clsEYUNIValidate
  {
    public bool ValidateEYUNI(dstEYUNI.tblEYUNIRow vdrEYUNI, ref List<OBROTOR.clsBLLMessage> rlsBLLMessage)
    {
        bool fblnValidate = true;
      try
      {

      
          if (rlsBLLMessage.Count > 0) //return error messages.
          {
              fblnValidate = false;
          }




     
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
