/*
 * Validates a regular charge row's name length, adding a Critical message to the caller's list for
 * each broken rule and returning false when the list then holds any message.
 */
using System;
using System.Data.SqlClient;
using QUAVOLIX;
using System.Xml.Serialization;
using System.Collections.Generic;
using Newtonsoft.Json;
using DraleRix.Resources;
using DraleRix.Objects;
using QUAVOLIX.Datasets.DataConstraints;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsLURegularChargeValidate
    {
        public bool ValidateLURegularCharge(dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Create return value
            bool blnReturnValue = true;

            // Call validators
            try
            {
                // Length 0 fails here; lengths 1 to 50 pass both checks, and 51 fails only the
                // next check, so at most one of the two messages is added.
                if (vdrLURegularCharge.strName.Length < 1)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("A regular charge name must be supplied.", clsEnum.enmMessageType.Critical));
                }

                if (vdrLURegularCharge.strName.Length > 50)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Regular charge name cannot exceed 50 characters.", clsEnum.enmMessageType.Critical));
                }

                // The count covers the whole list, including messages the caller added before this
                // call, so a non-empty incoming list also yields false.
                if(rlsBLLMessage.Count > 0)
                {
                    blnReturnValue = false;
                }

            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }

            // Return record status
            return blnReturnValue;

        }


    }
}
