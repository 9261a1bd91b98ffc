using System;
using System.Collections.Generic;

using System.Data.SqlClient;
using DORVAVO;

namespace BRASAVEL
{
    /// <summary>
    /// Business-layer entry point for customer billing rates. It follows the same pattern as the
    /// contact type class, with one new data-layer object per call.
    /// </summary>
    [System.ComponentModel.DataObject()]
    public class clsBillingRate
    {
        // This method accesses the data access layer.
        public bool GetBillingRateRow(int vintPK, ref DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateDataTable rdtBillingRate)
        {
            bool blnWorked = true;
            clsDALBillingRate oclsBillingRate = new clsDALBillingRate();

            try
            {
                blnWorked = oclsBillingRate.SelectRow(vintPK, ref rdtBillingRate);
            }

            catch (SqlException objException)
            {
                // Has no effect on the caller because the exception is rethrown right after.
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method accesses the data access layer.
        public bool GetBillingRateRows(ref DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateDataTable rdtBillingRate)
        {
            bool blnWorked = true;
            clsDALBillingRate oclsBillingRate = new clsDALBillingRate();

            try
            {
                blnWorked = oclsBillingRate.SelectRows(ref rdtBillingRate);
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method accesses the data access layer.
        public bool DeleteBillingRateRow(int vintPK)
        {
            bool blnWorked = true;
            clsDALBillingRate oclsBillingRate = new clsDALBillingRate();

            try
            {
                blnWorked = oclsBillingRate.DeleteRow(vintPK);
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method accesses the data access layer.
        public bool DeleteBillingRateRows()
        {
            bool blnWorked = true;
            clsDALBillingRate oclsBillingRate = new clsDALBillingRate();

            try
            {
                blnWorked = oclsBillingRate.DeleteRows();
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method calls validate and then passes the data to the data access layer.
        public bool InsertRow(DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnWorked = true;
            clsDALBillingRate oclsBillingRate = new clsDALBillingRate();
            clsBillingRateValidate oclsBillingRateValidate = new clsBillingRateValidate();

            try
            {
                if (oclsBillingRateValidate.ValidateBillingRate(vdrBillingRate, ref rlsBLLMessage))
                {
                    blnWorked = oclsBillingRate.InsertRow(vdrBillingRate, ref rintPKRowJustInserted);
                }
                else
                {
                    blnWorked = false;
                }
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method passes in a transaction connection.
        public bool InsertRow
        (
            DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateRow vdrBillingRate,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn,  
            ref SqlTransaction rtrn
        )
        {
            bool blnWorked = true;
            clsDALBillingRate oclsBillingRate = new clsDALBillingRate();
            clsBillingRateValidate oclsBillingRateValidate = new clsBillingRateValidate();

            try
            {
                if (oclsBillingRateValidate.ValidateBillingRate(vdrBillingRate, ref rlsBLLMessage))
                {
                    blnWorked = oclsBillingRate.InsertRow(vdrBillingRate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnWorked = false;
                }
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }



        // This method calls validate and then passes the data to the data access layer.
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateRow vdrBillingRate, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnWorked = true;
            clsDALBillingRate oclsBillingRate = new clsDALBillingRate();
            clsBillingRateValidate oclsBillingRateValidate = new clsBillingRateValidate();

            try
            {
                if (oclsBillingRateValidate.ValidateBillingRate(vdrBillingRate, ref rlsBLLMessage))
                {
                    blnWorked = oclsBillingRate.UpdateRow(vdrBillingRate);
                }
                else
                {
                    blnWorked = false;
                }
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method passes in a transaction connection.
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateRow vdrBillingRate, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnWorked = true;
            clsDALBillingRate oclsBillingRate = new clsDALBillingRate();
            clsBillingRateValidate oclsBillingRateValidate = new clsBillingRateValidate();

            try
            {
                if (oclsBillingRateValidate.ValidateBillingRate(vdrBillingRate, ref rlsBLLMessage))
                {
                    blnWorked = oclsBillingRate.UpdateRow(vdrBillingRate, ref rcnn, ref rtrn);
                }
                else
                {
                    blnWorked = false;
                }
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method passes the data to the data access layer.
        public bool SaveRow(DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnWorked = true;
            clsDALBillingRate oclsBillingRate = new clsDALBillingRate();

            try
            {
                if (vdrBillingRate.lngPKBillingRate > 0)
                {
                    blnWorked = oclsBillingRate.UpdateRow(vdrBillingRate);
                }
                else
                {
                    // The new key is returned through the ref parameter, not written back onto the
                    // row.
                    blnWorked = oclsBillingRate.InsertRow(vdrBillingRate, ref rintPKRowJustInserted);
                }
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method passes in a transaction connection.
        public bool SaveRow(DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnWorked = true;
            clsDALBillingRate oclsBillingRate = new clsDALBillingRate();
            

            try
            {
                if (vdrBillingRate.lngPKBillingRate > 0)
                {
                    blnWorked = oclsBillingRate.UpdateRow(vdrBillingRate, ref rcnn, ref rtrn);
                }
                else
                {
                    blnWorked = oclsBillingRate.InsertRow(vdrBillingRate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        
        // This method accesses the data access layer.
        public bool GetRowsByFKCustomer(int vintFK, ref DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateDataTable rdtBillingRate)
        {
            bool blnWorked = true;
            clsDALBillingRate oclsBillingRate = new clsDALBillingRate();

            try
            {
                blnWorked = oclsBillingRate.SelectByFKCustomer(vintFK, ref rdtBillingRate);
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }

            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method accesses the data access layer.
        public bool DeleteRowsByFKCustomer(int vintFK)
        {
            bool blnWorked = true;
            clsDALBillingRate oclsBillingRate = new clsDALBillingRate();

            try
            {
                blnWorked = oclsBillingRate.DeleteByFKCustomer(vintFK);
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }


    }
}
