/*
 * Checks contact-type data before it is saved. ValidateContactType rejects a row whose contact
 * type is zero by adding a Critical message to the caller's list and returning false.
 * CheckForExistingContact loads a company's contact types through clsContactType and reports
 * whether the given enum value is among them. Exceptions from either method are rethrown to the
 * caller rather than returned as false.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Generic;

namespace OBROTOR
{
    public class clsContactTypeValidate
    {
        /// <summary>
        /// This function validates user input for this class
        /// returns false if error occurred
        /// returns true if ok
        /// </summary>
        /// <param name="vdrContactType">Contact type row to validate</param>
        /// <param name="rlsBLLMessage">Passes out messages</param>
        /// <returns></returns>
        public bool ValidateContactType(dstContactType.tblContactTypeRow vdrContactType, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, so a row that trips no check passes; messages are only appended, so the
            // list may already hold earlier ones.
            bool blnSuccessValue = true;

            try
            {
                //Check that contact type has not been blanked
                if (vdrContactType.lngenmContactType == 0)
                {
                    // A zero contact type counts as no selection and blocks the save.
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Contact type should be selected", clsEnum.enmMessageType.Critical));
                    blnSuccessValue = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }

        public bool CheckForExistingContact(Enums.ContactType venmContactType, Int32 vintFKCompany)
        {
            bool blnFound = false;

            dstContactType.tblContactTypeDataTable tblContactTypes = new dstContactType.tblContactTypeDataTable();
            clsContactType objContactType = new clsContactType();

            try
            {
                // If the lookup returns false, blnFound stays false, so a failed load reads the
                // same as no match.
                if (objContactType.GetContactTypesByCompany(vintFKCompany,
                                                            ref tblContactTypes))
                {
                    // The enum is compared by its integer value; one matching row is enough, and
                    // an empty table yields false.
                    if (tblContactTypes.Where(c => c.lngenmContactType == (Int32)venmContactType).Count() > 0)
                    {
                        blnFound = true;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnFound;
        }
    }
}
