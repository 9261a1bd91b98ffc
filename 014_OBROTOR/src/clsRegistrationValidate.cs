/*
 * Validation hook for dstRegistration rows. ValidateRegistration performs no checks inside its try
 * block, so every row validates and the rlsBLLMessage list passed by ref is left as the caller
 * gave it.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using OBROTOR;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using DraleRix;
using QPAYE1617;
using QPAYE1617.Datasets.Extended;
using QPAYE1617.Datasets.Standard;

namespace OBROTOR
{
    public class clsRegistrationValidate
    {
        public bool ValidateRegistration(dstRegistration.tblRegistrationRow vdrRegistration,
                                           ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowValidates = true;

            try
            {

            }
            catch (SqlException exc)
            {
                blnRowValidates = false;
                throw exc;
            }
            catch (Exception ec)
            {
                blnRowValidates = false;
                throw ec;
            }

            // The flag is still true here, since the only assignments to false sit in catches that
            // rethrow.
            return blnRowValidates;

        }
    }
}
