/*
 * Validates one tblLUSender row before it is written: true lets the write go ahead, and any
 * problems are reported through the shared rlsBLLMessage list.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsLUSenderValidate
    {
        //VALIDATION CODE FOR TABLE tblLUSender
        public bool ValidateLUSender(dstLUSender.tblLUSenderRow vdrLUSender
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {


            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            // With the try block as it stands, this returns true and rlsBLLMessage is left
            // unchanged.
            return blnSuccess;
        }
    }
}
