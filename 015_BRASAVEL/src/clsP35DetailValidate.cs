/*
 * Has an empty try block, so it returns true without reading the row or adding anything to the
 * message list.
 */
using System;
using System.Data.SqlTypes;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;
using BELDAVO;
using System.Web;
/*GENERATED INFORMATION 03/11/2020 10:57:28*/
namespace BRASAVEL
{
    public class clsP35DetailValidate
    {
        public bool ValidateP35Detail(dstP35Detail.tblP35DetailRow vdrP35Detail, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            try
            {
            }
            catch (SqlException ex)
            {
                // Any exception, whether from SQL or elsewhere, is rethrown to the caller rather
                // than being turned into a return value.
                bln = false;
                throw ex;
            }
            catch (Exception ex)
            {
                bln = false;
                throw ex;
            }
            return bln;
        }
    }
}
