/*
 * Reports whether a price list band row may be saved, judged from the messages already collected
 * for it.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets;
using System.Windows.Forms;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsPriceListBandValidate
    {
        /// <summary>
        /// The result depends solely on rlsBLLMessage. Any existing entry gives false, and an empty
        /// list gives true. A null list throws, and the general catch rethrows it.
        /// </summary>
        public bool ValidatePriceListBand(DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    success = false;
                }
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }
    }
}
