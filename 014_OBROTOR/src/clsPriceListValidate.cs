/*
 * Decides whether a price list row may be saved based only on the caller's message list: it
 * returns false when rlsBLLMessage already holds any message and true when the list is empty. For
 * example, two messages give false. A null list makes Count throw, and that exception is rethrown.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPriceList;
using QUAVOLIX;
using System.Data.SqlClient;




namespace OBROTOR
{
    public class clsPriceListValidate
    {


            public bool ValidatePriceList(tblPriceListRow vdrPriceList, ref List<clsBLLMessage> rlsBLLMessage)
         {
             bool bOutput = true;
             
            try
            {

                //***********Method to tests Business and Data Rules for Update and Insert
        
                if(rlsBLLMessage.Count >0)
                {
                    bOutput = false;
                }

            }
            catch (SqlException mySQLEx)
            {
                bOutput = false;
                throw mySQLEx;
            }
            catch (Exception myEx)
            {
                bOutput = false;
                throw myEx;
            }

            return bOutput;
         }

    }
}
