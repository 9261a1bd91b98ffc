/*
 * Decides a price list row's validity from the message list alone. Any message already in
 * rlsBLLMessage, whatever added it, makes the result false.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsPriceListValidate
    {
        public bool ValidatePriceList(dstPriceList.tblPriceListRow vdrPriceList, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // Example: an empty list returns true, and a list holding one message from an
                // earlier check returns false. A null list throws here, and the Exception catch
                // rethrows that to the caller.
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }
            finally
            {

            }

            return blnReturn;
        }
    }
}
