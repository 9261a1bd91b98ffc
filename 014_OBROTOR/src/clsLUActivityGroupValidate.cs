/*
 * Validation step for one LUActivityGroup dataset row: nothing runs inside its try block, so the
 * result stays true and rlsBLLMessage comes back as it went in.
 */
using QUAVOLIX.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsLUActivityGroupValidate
    {
        // validateLUActivityGroup
        public bool ValidateLUActivityGroup(dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup,
                ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Any row passes: this flag starts true and no statement in the try sets it otherwise.
            bool validateLUActivityGroup = true;
            try
            {
                // Recommended that you do not set/change values in ValidateLUActivityGroup());
            }
            catch (SqlException sqlEx)
            {
                validateLUActivityGroup = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                validateLUActivityGroup = false;
                throw ex;
            }

            return validateLUActivityGroup;
        } // end bool ValidateLUActivityGroup
    }  // end class
} // end namespace
