/*
 * Validates contact-type rows and looks up whether a company already has a contact of a given
 * type. ValidateContactType rejects a row still set to ContactType.SELECT and adds a Critical
 * message. CheckForExistingContact loads the company's contact types through clsContactType and
 * searches them in memory.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using DORVAVO.Datasets.Standard;
using GalneRen.Generic.Enums;

namespace BRASAVEL
{
    public class clsContactTypeValidate
    {
        #region Validation Methods
        public bool ValidateContactType(dstContactType.tblContactTypeRow vdrContactType, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool isSuccess = true;

            try
            {
                // A row left on ContactType.SELECT fails: one Critical message is appended and
                // false is returned. Any other value passes with no message. The list is only
                // touched in the failing case.
                if (vdrContactType.lngenmContactType == (int)ContactType.SELECT)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Contact type should be selected", clsEnum.enmMessageType.Critical));
                    isSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }
        #endregion

        #region Check Database Methods
        /// <summary>
        /// Returns true only when the load succeeds and at least one loaded row has
        /// venmContactType. A failed load or no match gives false. For example, a type the company
        /// holds twice still gives true.
        /// </summary>
        public bool CheckForExistingContact(ContactType venmContactType, int vintFKCompany)
        {
            bool isCheck = false;
            dstContactType.tblContactTypeDataTable dtContactType = new dstContactType.tblContactTypeDataTable();
            clsContactType blllContactType = new clsContactType();
            try
            {
                if (blllContactType.GetContactTypesByCompany(vintFKCompany, ref dtContactType))
                {
                    if (dtContactType.Where(c => c.lngenmContactType == (int)venmContactType).Count() > 0)
                    {
                        isCheck = true;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return isCheck;
        }
        #endregion
    }
}
