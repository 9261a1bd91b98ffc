/*
 * Gives section rows a validation entry point: ValidateSection returns true for any row, null
 * included, and never writes to the message list.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsSectionValidate
    {
        public bool ValidateSection(dstSection.tblSectionRow vdrSection, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true;  

            try
            {
                // The flag is unchanged since its initialisation, so the result is always true.
                return blnSucceeded;

            }
            catch (SqlException SQLexc)
            {
                throw SQLexc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }
    }
}
