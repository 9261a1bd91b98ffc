using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
    /// <summary>
    /// ValidateLURegularCharge class is created to validate all datarows from the table tblLURegularCharge.
    /// </summary>
    public class clsLURegularChargeValidate
    {
        public bool ValidateLURegularCharge(dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {
                // Name must be 1 to 50 characters; an empty name gets one message and a
                // 51-character name gets the other, never both. A null strName throws from the
                // typed row accessor.
                if (vdrLURegularCharge.strName.Length < 1)
                    rlsBLLMessage.Add(new clsBLLMessage("A regular charge name must be supplied.", clsEnum.enmMessageType.Critical));

                if (vdrLURegularCharge.strName.Length > 50)
                    rlsBLLMessage.Add(new clsBLLMessage("Regular charge name cannot exceed 50 characters.", clsEnum.enmMessageType.Critical));

                // Counts every message in the list, not only those added here, so a non-empty
                // incoming list makes this return false even for a valid name.
                if (rlsBLLMessage.Count > 0)
                    blnSuccess = false;
            }

            catch (SqlException Ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw Ex;
            }

            catch (Exception Ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw Ex;
            }

            return blnSuccess;
        }
    } // end of class clsLURegularChargeValidate
} // end of namespace BRASAVEL
